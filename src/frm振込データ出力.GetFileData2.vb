' Gathers the data for a transfer output in two passes. GetFileData2 first reads municipality
' settings from v項目名_自治体 into dJititaiData, choosing which key numbers to read from gSystemMode.
' It then queries transfer rows joined to benefit rows and fills dFurikomiData and, when chk通知書 is
' checked, pKyuufuData, with both arrays filled at the same index for each row. The second pass
' depends on the first, because the p指定分 filter uses the 指定金融機関コード read in the first pass. The
' screen's option buttons and check boxes shape both the SQL and which fields are copied.
' mobjRecordSet is shared by both queries and is closed on every return path, and each failure
' sets ErrorMSG and returns False.
Partial Public Class frm振込データ出力
    Inherits frm受付系画面ベース

    ' *********************************************************************************
    '　機能：振込データ情報の取得処理を行う
    '
    '　引数：p指定分    - 指定金融機関出力の場合、ヘッダー部の情報取得のため、True
    '
    '　戻値：True      - 正常終了、False   - エラー
    '
    '*********************************************************************************
    Private Function GetFileData2(Optional ByVal p指定分 As Boolean = False) As Boolean
        ' Holds the result of each データ抽出 call and becomes the return value, so it is True only if
        ' both queries succeed and at least one transfer row was read.
        Dim blnRet As Boolean = False
        ' Index of the last filled element in the output arrays. It starts at -1, so after the
        ' loop it equals the row count minus one.
        Dim intIDX As Integer

        Dim strSQL As String = ""

        mstrエラー内容 = String.Empty

        ' Each header field is blanked before the read, so a key missing from the settings view
        ' leaves an empty string rather than a value left over from an earlier call.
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

        '情報抽出
        strSQL = ""
        strSQL = strSQL & "SELECT"
        strSQL = strSQL & " キー１"
        strSQL = strSQL & ",翻訳１"
        strSQL = strSQL & " FROM"
        strSQL = strSQL & " v項目名_自治体"
        strSQL = strSQL & " ORDER BY キー１"
        ' The query is sorted by キー１. Where two keys write the same field, the higher key is
        ' applied last and wins: if both key 5 and key 83 exist, 担当課 ends up holding the text of
        ' key 83.
        blnRet = データ抽出(strSQL, mobjRecordSet, 180)
        If blnRet = True Then
            With mobjRecordSet
                Do Until .EOF

                    ' Mode 0 reads keys 7 to 22 and mode 1 reads keys 57 to 72, which fill the
                    ' same fields at an offset of 50. With any other mode only 担当課 and 市区町村名 are
                    ' filled.
                    If gSystemMode = 0 Then
                        If .Fields("キー１").Value = 7 Then
                            dJititaiData.事業主番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 8 Then
                            dJititaiData.事業主名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 9 Then
                            dJititaiData.ファイル名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 10 Then
                            dJititaiData.取扱局番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 11 Then
                            dJititaiData.委託者コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 12 Then
                            dJititaiData.振込依頼人名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 13 Then
                            dJititaiData.預金種目 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 14 Then
                            dJititaiData.口座番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 15 Then
                            dJititaiData.ファイル名2 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 16 Then
                            dJititaiData.指定金融機関コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 17 Then
                            dJititaiData.指定金融機関支店コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 18 Then
                            dJititaiData.ヘッダ種別コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 19 Then
                            ' Bank names longer than 15 characters are cut to their first 15. For
                            ' example, a 20-character name keeps characters 1 to 15, and a name of
                            ' 15 characters or fewer is copied whole.
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString()) > 15 Then
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString().Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                            End If
                        End If
                        If .Fields("キー１").Value = 20 Then
                            ' Branch names get the same 15-character cut as the bank name above.
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString()) > 15 Then
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString().Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                            End If
                        End If
                        If .Fields("キー１").Value = 21 Then
                            dJititaiData.依頼銀行名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 22 Then
                            dJititaiData.依頼支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                    ElseIf gSystemMode = 1 Then
                        If .Fields("キー１").Value = 57 Then
                            dJititaiData.事業主番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 58 Then
                            dJititaiData.事業主名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 59 Then
                            dJititaiData.ファイル名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 60 Then
                            dJititaiData.取扱局番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 61 Then
                            dJititaiData.委託者コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 62 Then
                            dJititaiData.振込依頼人名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 63 Then
                            dJititaiData.預金種目 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 64 Then
                            dJititaiData.口座番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 65 Then
                            dJititaiData.ファイル名2 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 66 Then
                            dJititaiData.指定金融機関コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 67 Then
                            dJititaiData.指定金融機関支店コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 68 Then
                            dJititaiData.ヘッダ種別コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 69 Then
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString()) > 15 Then
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString().Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                            End If
                        End If
                        If .Fields("キー１").Value = 70 Then
                            ' Mode 1 applies the same 15-character cut to the branch name.
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString()) > 15 Then
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString().Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                            End If
                        End If
                        If .Fields("キー１").Value = 71 Then
                            dJititaiData.依頼銀行名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                        If .Fields("キー１").Value = 72 Then
                            dJititaiData.依頼支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                        End If
                    End If
                    ' Keys 5, 83 and 1 are checked outside the mode branches, so these fields are
                    ' filled in every mode.
                    If .Fields("キー１").Value = 5 Then
                        dJititaiData.担当課 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                    End If
                    If .Fields("キー１").Value = 83 Then
                        dJititaiData.担当課 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                    End If
                    If .Fields("キー１").Value = 1 Then
                        dJititaiData.市区町村名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString()
                    End If

                    ' Every settings row is visited. There is no early exit once all keys are
                    ' found.
                    .MoveNext()
                Loop
            End With
        Else
            ' When the settings query fails, the method returns False without running the transfer
            ' query.
            ErrorMSG = "自治体情報が取得できませんでした"
            mobjRecordSet.Close()
            Return blnRet
        End If

        '情報抽出
        strSQL = ""
        ' optType1 selects only transfer and benefit columns. optType2 also joins 銀行マスタ so that
        ' bank and branch names, in kanji and kana, can be copied.
        strSQL = strSQL & "SELECT"
        If optType1.Checked = True Then
            strSQL = strSQL & " a.*, b.給付額計, b.支給番号, b.バーコード"
            strSQL = strSQL & " FROM"
            strSQL = strSQL & " 振込情報 a, 定額給付情報 b"
        ElseIf optType2.Checked = True Then
            strSQL = strSQL & " a.*, b.給付額計, b.支給番号, b.バーコード, c.銀行名, c.支店名, c.銀行名カナ, c.支店名カナ"
            strSQL = strSQL & " FROM"
            strSQL = strSQL & " 振込情報 a, 定額給付情報 b, 銀行マスタ c"
        End If
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & "     a.世帯コード = b.世帯コード"
        strSQL = strSQL & " AND a.種別コード = b.種別コード"
        strSQL = strSQL & " AND a.国籍区分 = b.国籍区分"
        ' gSystemMode is inserted as a number and limits benefit rows to the current mode's 種別コード.
        strSQL = strSQL & " AND b.種別コード = " & gSystemMode
        ' Only rows with 支給方法区分 1 or 2 are read, and they must be matched on 世帯コード, 種別コード and 国籍区分
        ' in both tables.
        strSQL = strSQL & " AND (a.支給方法区分 = 1 OR a.支給方法区分 = 2)"
        If optType1.Checked = True Then
            ' optType1 reads rows with 金融機関区分 1 and optType2 reads rows with 金融機関区分 0, so the two
            ' options never return the same transfer row.
            strSQL = strSQL & " AND a.金融機関区分 = 1"
        ElseIf optType2.Checked = True Then
            strSQL = strSQL & " AND a.金融機関区分 = 0"
        End If
        strSQL = strSQL & " AND b.状態フラグ = 6"                                                                      '口座確認チェック済分
        ' The 給付方法 filter applies only while the check box is visible. When it is hidden, online
        ' and other rows are read together.
        If chkオンライン.Visible = True Then
            If chkオンライン.Checked = True Then
                strSQL = strSQL & " AND [給付方法] = '3'"
            Else
                strSQL = strSQL & " AND [給付方法] <> '3'"
            End If
        End If
        If optType2_1.Checked = True Then
            ' Both date bases use an inclusive range from d開始日 to d終了日. If neither date option is
            ' checked, no date filter is added.
            strSQL = strSQL & " AND (b.[受付日] >= " & CDB.To日付型(d開始日) & " AND b.[受付日] <= " & CDB.To日付型(d終了日) & ")"
        ElseIf optType2_2.Checked = True Then
            strSQL = strSQL & " AND (b.[口座情報登録日] >= " & CDB.To日付型(d開始日) & " AND b.[口座情報登録日] <= " & CDB.To日付型(d終了日) & ")"
        End If
        strSQL = strSQL & " AND a.削除フラグ = 0"
        If optType2.Checked = True Then
            ' The bank master stores its codes in another form, so they are cast to numbers before
            ' being compared with the transfer row's codes.
            strSQL = strSQL & " AND a.金融機関コード = CAST(c.銀行コード AS smallint)"
            strSQL = strSQL & " AND a.支店コード = CAST(c.支店コード AS int)"
            If p指定分 = True Then
                ' This filter relies on 指定金融機関コード having been read in the first pass. An empty
                ' code there leaves the cast value to the database.
                strSQL = strSQL & " AND a.金融機関コード = CAST('" & dJititaiData.指定金融機関コード & "' AS smallint)"
            End If
        End If
        ' Output order follows 口座情報登録日, and this order is kept in the arrays.
        strSQL = strSQL & " ORDER BY b.口座情報登録日"

        intIDX = -1

        ' Both arrays are allocated at the full capacity dMaxDataCnt and trimmed after the loop.
        ' ReDim without Preserve gives fresh elements, so fields that are skipped later keep their
        ' default values.
        ReDim dFurikomiData(dMaxDataCnt - 1)

        ' pKyuufuData is reallocated only when notices are requested. Otherwise it is left as it
        ' was.
        If chk通知書.Checked = True Then
            ReDim pKyuufuData(dMaxDataCnt - 1)
        End If

        '情報抽出
        blnRet = データ抽出(strSQL, mobjRecordSet, 180)
        If blnRet = True Then
            With mobjRecordSet
                Do Until .EOF

                    ' Rows past dMaxDataCnt are ignored without an error. For example, with a
                    ' capacity of 1000 and 1200 matching rows, only the first 1000 in date order
                    ' are read.
                    If intIDX = dMaxDataCnt - 1 Then
                        Exit Do
                    End If

                    intIDX = intIDX + 1

                    dFurikomiData(intIDX).バーコード = CDB.NullToSpace(.Fields("バーコード").Value).ToString()
                    ' Null numeric columns become 0 rather than raising an error.
                    dFurikomiData(intIDX).世帯コード = If(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)
                    dFurikomiData(intIDX).支給番号 = If(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                    If optType1.Checked = True Then
                        ' For optType1 the bank code is the fixed value "9900", and the branch
                        ' value is copied without padding.
                        dFurikomiData(intIDX).金融機関コード = "9900"
                        dFurikomiData(intIDX).総合口座記号 = CDB.NullToSpace(.Fields("支店コード").Value).ToString()
                    ElseIf optType2.Checked = True Then
                        ' For optType2 the codes are zero-padded. Bank code 5 becomes "0005",
                        ' branch 12 becomes "012", and a null code becomes "0000" or "000".
                        dFurikomiData(intIDX).金融機関コード = Format(If(IsDBNull(.Fields("金融機関コード").Value), 0, .Fields("金融機関コード").Value), "0000")
                        dFurikomiData(intIDX).総合口座記号 = Format(If(IsDBNull(.Fields("支店コード").Value), 0, .Fields("支店コード").Value), "000")
                    End If
                    ' Account numbers are padded to seven digits, so 12345 becomes "0012345".
                    dFurikomiData(intIDX).総合口座番号 = Format(If(IsDBNull(.Fields("口座番号").Value), 0, .Fields("口座番号").Value), "0000000")
                    dFurikomiData(intIDX).口座種類コード = CDB.NullToSpace(.Fields("口座種類コード").Value).ToString()
                    dFurikomiData(intIDX).氏名 = CDB.NullToSpace(.Fields("口座名義人カナ").Value).ToString()
                    dFurikomiData(intIDX).給付額計 = If(IsDBNull(.Fields("給付額計").Value), 0, .Fields("給付額計").Value)
                    If optType2.Checked = True Then
                        ' Bank and branch names exist only in the optType2 query, so they are read
                        ' only in that case.
                        dFurikomiData(intIDX).金融機関名 = CDB.NullToSpace(.Fields("銀行名カナ").Value).ToString()
                        dFurikomiData(intIDX).支店名 = CDB.NullToSpace(.Fields("支店名カナ").Value).ToString()
                        dFurikomiData(intIDX).振込銀行名 = CDB.NullToSpace(.Fields("銀行名").Value).ToString()
                        dFurikomiData(intIDX).振込支店名 = CDB.NullToSpace(.Fields("支店名").Value).ToString()
                    End If

                    If chk通知書.Checked = True Then
                        ' Each notice row is stored at the same index as its transfer row, so the
                        ' two arrays stay paired row for row.
                        pKyuufuData(intIDX).世帯コード = If(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)
                        pKyuufuData(intIDX).代表者番号 = If(IsDBNull(.Fields("代表者番号").Value), 0, .Fields("代表者番号").Value)
                        pKyuufuData(intIDX).支給番号 = If(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                        pKyuufuData(intIDX).給付額計 = If(IsDBNull(.Fields("給付額計").Value), 0, .Fields("給付額計").Value)
                        ' Dates are converted to Japanese era text only when they are present. A
                        ' null date leaves the field at its default value.
                        If IsDBNull(.Fields("振込み日").Value) = False Then
                            pKyuufuData(intIDX).振込み日 = C日付.和暦変換(.Fields("振込み日").Value, "gy年M月d日")
                        End If
                        If IsDBNull(.Fields("振込み予定日").Value) = False Then
                            pKyuufuData(intIDX).振込予定日 = C日付.和暦変換(.Fields("振込み予定日").Value, "gy年M月d日")
                        End If
                        If IsDBNull(.Fields("審査日").Value) = False Then
                            pKyuufuData(intIDX).審査日 = C日付.和暦変換(.Fields("審査日").Value, "gy年M月d日")
                        End If
                        pKyuufuData(intIDX).支給方法区分 = CDB.NullToSpace(.Fields("支給方法区分").Value).ToString()
                        If optType2.Checked = True Then
                            pKyuufuData(intIDX).金融機関名 = CDB.NullToSpace(.Fields("銀行名").Value).ToString()
                            pKyuufuData(intIDX).支店名 = CDB.NullToSpace(.Fields("支店名").Value).ToString()
                        End If
                        pKyuufuData(intIDX).口座種類コード = If(IsDBNull(.Fields("口座種類コード").Value), 0, .Fields("口座種類コード").Value)
                        pKyuufuData(intIDX).口座番号 = CDB.NullToSpace(.Fields("口座番号").Value).ToString()
                        pKyuufuData(intIDX).口座名義人カナ = CDB.NullToSpace(.Fields("口座名義人カナ").Value).ToString()
                        ' The kanji name is used when it is not empty. Otherwise the kana name is
                        ' used.
                        If CDB.NullToSpace(mobjRecordSet.Fields("漢字氏名").Value).ToString() <> "" Then
                            pKyuufuData(intIDX).氏名 = CDB.NullToSpace(.Fields("漢字氏名").Value).ToString()
                        Else
                            pKyuufuData(intIDX).氏名 = CDB.NullToSpace(.Fields("カナ氏名").Value).ToString()
                        End If
                        pKyuufuData(intIDX).生年月日 = C日付.和暦変換(.Fields("生年月日").Value, "gy年M月d日")
                        pKyuufuData(intIDX).続柄コード = CDB.NullToSpace(.Fields("続柄コード").Value).ToString()
                        pKyuufuData(intIDX).続柄名 = CDB.NullToSpace(.Fields("続柄名").Value).ToString()
                        ' The address source is chosen in order: the delivery address if its
                        ' postal code is not blank, then the moved-to address, then the current
                        ' address. The chosen postal code is padded to seven digits.
                        If CDB.NullToSpace(.Fields("送付先郵便番号").Value).ToString().Trim() <> "" Then
                            pKyuufuData(intIDX).郵便番号 = Format(If(IsDBNull(.Fields("送付先郵便番号").Value), 0, .Fields("送付先郵便番号").Value), "0000000")
                            pKyuufuData(intIDX).住所１ = CDB.NullToSpace(.Fields("送付先住所１").Value).ToString()
                            pKyuufuData(intIDX).住所２ = CDB.NullToSpace(.Fields("送付先住所２").Value).ToString()
                        ElseIf CDB.NullToSpace(.Fields("異動先郵便番号").Value).ToString().Trim() <> "" Then
                            pKyuufuData(intIDX).郵便番号 = Format(If(IsDBNull(.Fields("異動先郵便番号").Value), 0, .Fields("異動先郵便番号").Value), "0000000")
                            pKyuufuData(intIDX).住所１ = CDB.NullToSpace(.Fields("異動先住所１").Value).ToString()
                            pKyuufuData(intIDX).住所２ = CDB.NullToSpace(.Fields("異動先住所２").Value).ToString()
                        Else
                            pKyuufuData(intIDX).郵便番号 = Format(If(IsDBNull(.Fields("現住所郵便番号").Value), 0, .Fields("現住所郵便番号").Value), "0000000")
                            pKyuufuData(intIDX).住所１ = CDB.NullToSpace(.Fields("現住所１").Value).ToString()
                            pKyuufuData(intIDX).住所２ = CDB.NullToSpace(.Fields("現住所２").Value).ToString()
                        End If
                        pKyuufuData(intIDX).給付額区分 = If(IsDBNull(.Fields("定額給付額区分").Value), 0, .Fields("定額給付額区分").Value)
                        If gSystemMode = 0 Then  '０定額特例給付 1未来応援給付
                            ' The decline flag is read from a different column in each mode.
                            pKyuufuData(intIDX).辞退フラグ = CDB.NullToSpace(.Fields("定額給付辞退フラグ").Value).ToString()
                        Else
                            pKyuufuData(intIDX).辞退フラグ = CDB.NullToSpace(.Fields("子育て給付辞退フラグ").Value).ToString()
                        End If

                    End If

                    .MoveNext()
                Loop

                ' The arrays are trimmed to the number of rows read. For example, after 3 rows
                ' intIDX is 2 and each array keeps 3 elements. After no rows they become empty.
                ReDim Preserve dFurikomiData(intIDX)

                If chk通知書.Checked = True Then
                    ' pKyuufuData is trimmed only when it was filled, so its length matches
                    ' dFurikomiData only while chk通知書 is checked.
                    ReDim Preserve pKyuufuData(intIDX)
                End If

            End With
        Else
            mobjRecordSet.Close()
            ErrorMSG = "振込情報が取得できませんでした"
            ' Exit Function returns the Boolean default, False, after closing the recordset.
            Exit Function
        End If

        ' A successful query with no matching rows is still reported as failure, with its own
        ' message.
        If intIDX = -1 Then
            ErrorMSG = "該当する振込情報がありませんでした"
            blnRet = False
        End If

        ' This is the only close on the success path, so the recordset stays open until both
        ' arrays have been filled.
        mobjRecordSet.Close()


        Return blnRet

    End Function


End Class

Imports ADODB

Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース

    ''=================================================================================
    ''プロシージャ：GetPrintData2()
    ''機能：処理対象のデータをＤＢからとってくる.
    ''=================================================================================
    Private Function GetPrintData2() As Boolean
        ' Returns True only when the main query yields at least one row; otherwise ErrorMSG says
        ' why. Along the way it sets Max送付No, 給付金区分Info, dFubiData and RePrint, and leaves the
        ' main result open in mobjRecordSet.
        Dim blnRtn As Boolean = False

        Dim intCount As Integer
        Dim strSQL As String
        Dim strWhere1 As String
        Dim strWhere2 As String
        Dim strWhere3 As String
        Dim strWhere4 As String
        Dim strWhere5 As String
        Dim strWhere6, strWhere7 As String
        'SQL.ｸｴﾘ用
        strSQL = ""
        strWhere1 = ""
        strWhere2 = ""
        strWhere3 = ""
        strWhere4 = ""
        strWhere5 = ""
        strWhere6 = ""
        strWhere7 = ""

        mstrエラー内容 = String.Empty

        job_bar.Value = 0
        'メッセージ欄（2016/2/20 add)
        job_msg.Text = "出力データ抽出中...".ToString
        'メッセージ即時反映()
        Application.DoEvents()

        ' -1 is kept when the MAX query fails.
        Max送付No = -1
        'SQL作成
        strSQL = ""
        strSQL = strSQL & "SELECT MAX(送付番号) as MaxSendNo"
        strSQL = strSQL & " FROM"
        strSQL = strSQL & " 定額給付情報"
        strSQL = strSQL & " WHERE "
        ' gSystemMode doubles as 種別コード, so each mode reads only its own rows.
        strSQL = strSQL & " (種別コード = " & gSystemMode & ") "
        blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
        'データ抽出
        'すべてのレコードを取得
        If blnRtn Then
            With mobjRecordSet
                ' MAX returns a single row, so this loop reads one value.
                Do Until .EOF
                    Max送付No = gobjDBRelate.GetDBInteger(.Fields("MaxSendNo").Value, 0)
                    .MoveNext()
                Loop
                .Close()
                mobjRecordSet = Nothing
            End With
        End If

        'SQL作成
        strSQL = ""
        strSQL = strSQL & "SELECT"
        strSQL = strSQL & " キー１,翻訳１,翻訳２"
        strSQL = strSQL & " FROM"
        If gSystemMode = 0 Then
            strSQL = strSQL & " v項目名_定額給付額区分"
        Else
            strSQL = strSQL & " v項目名_子育て給付金区分"
        End If
        strSQL = strSQL & " ORDER BY キー１"
        blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
        intCount = -1
        ' ReDim to -1 gives an empty array whose upper bound is -1, so the first row lands at
        ' index 0.
        ReDim 給付金区分Info(intCount)
        'データ抽出
        If blnRtn = True Then
            'すべてのレコードを取得
            Do Until mobjRecordSet.EOF
                intCount = 給付金区分Info.GetUpperBound(0) + 1
                ReDim Preserve 給付金区分Info(intCount)
                給付金区分Info(intCount).区分ID = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("キー１").Value)
                給付金区分Info(intCount).区分名称 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳１").Value)
                給付金区分Info(intCount).区分金額 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("翻訳２").Value)
                mobjRecordSet.MoveNext()
            Loop
            mobjRecordSet = Nothing
        Else
            ' Unlike the reason lists below, a failed category lookup ends the function with
            ' False.
            ErrorMSG = "給付金区分情報が取得できませんでした"
            Return (blnRtn)
        End If

        ' In 佐倉市 the return-reason box also loads the deficiency and transfer-failure lists, so
        ' the return-reason branch further down never runs there.
        Dim フラグ As Boolean = chkFubi.Checked
        Select Case dJititaiData.市区町村名
            Case "佐倉市"
                フラグ = フラグ Or chkKumi.Checked
        End Select

        If フラグ = True Then
            'SQL作成
            strSQL = "SELECT '5' AS 状態, キー1, 翻訳1 FROM v項目名_不備理由 "
            strSQL = strSQL & "ORDER BY 状態, キー1"
            blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
            intCount = -1
            ' Reset only here. The transfer-failure rows below are appended, so the array holds
            ' the status-5 rows first and the status-8 rows after them. If this lookup fails, the
            ' second list still starts at index 0.
            ReDim dFubiData(intCount)
            'データ抽出
            If blnRtn = True Then
                'すべてのレコードを取得
                Do Until mobjRecordSet.EOF
                    intCount = UBound(dFubiData) + 1
                    ReDim Preserve dFubiData(intCount)
                    dFubiData(intCount).状態フラグ = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("状態").Value, 0)
                    dFubiData(intCount).不備理由 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("キー1").Value, 0)
                    dFubiData(intCount).不備理由内容 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳1").Value)
                    mobjRecordSet.MoveNext()
                Loop
                mobjRecordSet = Nothing
            End If

            'SQL作成
            strSQL = "SELECT '8' AS 状態, キー1, 翻訳1 FROM v項目名_振込み障害理由 "
            strSQL = strSQL & "ORDER BY 状態, キー1"
            blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
            'データ抽出
            If blnRtn = True Then
                'すべてのレコードを取得
                Do Until mobjRecordSet.EOF
                    intCount = UBound(dFubiData) + 1
                    ReDim Preserve dFubiData(intCount)
                    dFubiData(intCount).状態フラグ = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("状態").Value, 0)
                    dFubiData(intCount).不備理由 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("キー1").Value, 0)
                    dFubiData(intCount).不備理由内容 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳1").Value)
                    mobjRecordSet.MoveNext()
                Loop
                mobjRecordSet = Nothing
            End If
        End If

        ''組戻し理由の取得
        If chkKumi.Checked = True And フラグ = False Then
            strSQL = "SELECT キー1, 翻訳1 FROM v項目名_組戻し理由 "
            strSQL = strSQL & "ORDER BY キー1"
            blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
            intCount = -1
            ' Replaces any earlier contents; 状態フラグ is left unset on these rows.
            ReDim dFubiData(intCount)
            'データ抽出
            If blnRtn = True Then
                'すべてのレコードを取得
                Do Until mobjRecordSet.EOF
                    intCount = UBound(dFubiData) + 1
                    ReDim Preserve dFubiData(intCount)
                    dFubiData(intCount).不備理由 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("キー1").Value, 0)
                    dFubiData(intCount).不備理由内容 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳1").Value)
                    mobjRecordSet.MoveNext()
                Loop
                mobjRecordSet = Nothing
            End If
        End If

        'SQL作成
        strSQL = ""
        strSQL = strSQL & "SELECT "
        ' With chk60 only the first 60 rows in ORDER BY order are returned.
        If chk60.Checked = True Then
            strSQL = strSQL & "TOP 60 "
        End If
        strSQL = strSQL & " [定額給付情報].[種別コード],[定額給付情報].[国籍区分],[定額給付情報].[世帯コード],"
        strSQL = strSQL & " [定額給付情報].[代表者番号],[定額給付情報].[バーコード],[定額給付情報].[申請者番号],"
        strSQL = strSQL & " [定額給付情報].[支給番号],[定額給付情報].[状態フラグ],[定額給付情報].[審査日時],"

        If dJititaiData.市区町村名 = "富士宮市" Then    '20150827
            strSQL = strSQL & "[定額給付情報].[受付日],[定額給付情報].[審査日],"
        End If

        ' Picks the reason column that matches the row's status: deficiency for status 5 or 3 with
        ' 審査結果 '1', transfer failure for status 8 with 振込み結果 '1', NULL for everything else.
        strSQL = strSQL & " (CASE "
        strSQL = strSQL & " WHEN (状態フラグ = 5 OR 状態フラグ = 3) AND 審査結果 = '1' THEN 不備理由"
        strSQL = strSQL & " WHEN 状態フラグ = 8 AND 振込み結果 = '1' THEN 振込み障害理由"
        strSQL = strSQL & " ELSE NULL END) AS 出力不備理由, "
        strSQL = strSQL & " [組戻し理由],"

        strSQL = strSQL & " [定額給付情報].[送付番号],[定額給付情報].[再送付番号],"

        strSQL = strSQL & " [個人情報].[個人番号],"
        strSQL = strSQL & " (CASE "
        ' An empty kanji name counts as missing, so the kana name is used then.
        strSQL = strSQL & " WHEN 漢字氏名 IS NOT NULL AND 漢字氏名 <> '' THEN 漢字氏名"
        strSQL = strSQL & " ELSE カナ氏名 END) AS 氏名, [個人情報].[カナ氏名], [個人情報].[通称名漢字],"


        ' The listed cities pass 2 as the third argument and all others pass 0. 市川市 also uses the
        ' shorter 'ggyy/MM/dd' pattern.
        Select Case dJititaiData.市区町村名
            Case "市川市"
                strSQL = strSQL & " dbo.ASFN_日付変換([個人情報].[生年月日],'ggyy/MM/dd',2) as 生年月日,"
            Case "富士宮市" '20170309
                strSQL = strSQL & " dbo.ASFN_日付変換([個人情報].[生年月日],'gggyy年MM月dd日',2) as 生年月日,"
            Case "新座市", "上尾市", "蕨市"
                strSQL = strSQL & " dbo.ASFN_日付変換([個人情報].[生年月日],'gggyy年MM月dd日',2) as 生年月日,"
            Case "久喜市"
                strSQL = strSQL & " dbo.ASFN_日付変換([個人情報].[生年月日],'gggyy年MM月dd日',2) as 生年月日,"
            Case "佐倉市"
                strSQL = strSQL & " dbo.ASFN_日付変換([個人情報].[生年月日],'gggyy年MM月dd日',2) as 生年月日,"
            Case Else
                strSQL = strSQL & " dbo.ASFN_日付変換([個人情報].[生年月日],'gggyy年MM月dd日',0) as 生年月日,"
        End Select

        strSQL = strSQL & " dbo.ASFN_日付変換([個人情報].[生年月日],'yyyy年M月d日',0) as 生年月日西暦,"
        strSQL = strSQL & " [個人情報].[生年月日] as 生年月日値,"


        strSQL = strSQL & " [個人情報].[続柄コード],[個人情報].[続柄名],dbo.ASFN_性別([個人情報].[性別]) as 性別,"
        strSQL = strSQL & " [個人情報].[電話番号],"

        ' The four address CASEs must test in the same order: send-to address, then moved-to
        ' address, then current address. This keeps postcode, address code and both lines from one
        ' address. An empty 送付先住所１ falls through just like NULL.
        strSQL = strSQL & " (CASE "
        strSQL = strSQL & " WHEN 送付先住所１ IS NOT NULL AND 送付先住所１ <> '' THEN 送付先郵便番号"
        strSQL = strSQL & " WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先郵便番号"
        strSQL = strSQL & " ELSE 現住所郵便番号 END) AS 郵便番号, "

        strSQL = strSQL & " (CASE "
        strSQL = strSQL & " WHEN 送付先住所１ IS NOT NULL AND 送付先住所１ <> '' THEN 送付先住所コード"
        strSQL = strSQL & " WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所コード"
        strSQL = strSQL & " ELSE 現住所住所コード END) AS 住所コード, "

        strSQL = strSQL & " (CASE "
        strSQL = strSQL & " WHEN 送付先住所１ IS NOT NULL AND 送付先住所１ <> '' THEN 送付先住所１"
        strSQL = strSQL & " WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所１"
        strSQL = strSQL & " ELSE 現住所１ END) AS 住所１, "

        strSQL = strSQL & " (CASE "
        strSQL = strSQL & " WHEN 送付先住所１ IS NOT NULL AND 送付先住所１ <> '' THEN 送付先住所２"
        strSQL = strSQL & " WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所２"
        strSQL = strSQL & " ELSE 現住所２ END) AS 住所２, "

        ' 1 exactly when the send-to address was chosen above.
        strSQL = strSQL & " (CASE WHEN 送付先住所１ IS NOT NULL AND 送付先住所１ <> '' THEN 1 ELSE 0 END) AS 送付先住所使用, "

        strSQL = strSQL & " [個人情報].[定額給付額区分],[個人情報].[子育て給付金フラグ],"
        strSQL = strSQL & " [個人情報].[国籍区分] AS 個人国籍区分,"
        strSQL = strSQL & " [個人情報].[消除事由コード],[個人情報].[異動先住所１],[個人情報].[異動先自治体コード],"
        strSQL = strSQL & " [個人情報].[現住所郵便番号],[個人情報].[現住所１],[個人情報].[現住所２],"
        strSQL = strSQL & " [個人情報].[生年月日] as 生年月日値 "
        ' From here on every appended fragment starts with its own comma, so the optional column
        ' blocks can be added or dropped independently.
        strSQL = strSQL & " ,[個人情報].[送付先宛名] "

        If gSystemMode = 0 Then
            strSQL = strSQL & ",[個人情報].[加算項目０１],[個人情報].[加算項目０２],[個人情報].[加算項目０３],[個人情報].[加算項目０４],"
            strSQL = strSQL & " [個人情報].[加算項目０５],[個人情報].[加算項目０６],[個人情報].[加算項目０７],[個人情報].[加算項目０８],"
            strSQL = strSQL & " [個人情報].[加算項目０９],[個人情報].[加算項目１０],[個人情報].[加算項目１１],[個人情報].[加算項目１２],"
            strSQL = strSQL & " [個人情報].[加算項目１３]"
        End If

        Select Case dJititaiData.市区町村名
            Case "佐倉市"
                strSQL = strSQL & ",[個人情報].[扶養主フラグ],[個人情報].[被扶養者フラグ],[個人情報].[本世帯コード]"
                strSQL = strSQL & ",[個人情報].[基準日郵便番号],[個人情報].[基準日住所コード]"
                strSQL = strSQL & ",[個人情報].[基準日住所１],[個人情報].[基準日住所２], [定額給付情報].[前年度バーコード] "
                strSQL = strSQL & ",[個人情報].[通称名カナ]"

            Case "富士宮市"    '20150827
                strSQL = strSQL & ",[個人情報].[基準日郵便番号],[個人情報].[基準日住所コード]"
                strSQL = strSQL & ",[個人情報].[基準日住所１],[個人情報].[基準日住所２] "
                strSQL = strSQL & ",[個人情報].[英字氏名] "
                strSQL = strSQL & ",(CASE WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所１ ELSE [個人情報].[現住所１] END) AS 基準住所１ "
                strSQL = strSQL & ",(CASE WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所２ ELSE [個人情報].[現住所２] END) AS 基準住所２ "
                strSQL = strSQL & ",[個人情報].[通称名カナ],[個人情報].[漢字氏名] "
            Case "船橋市"
                strSQL = strSQL & ",[個人情報].[本世帯コード]"
                strSQL = strSQL & ",[個人情報].[基準日郵便番号],[個人情報].[基準日住所コード]"
                strSQL = strSQL & ",[個人情報].[基準日住所１],[個人情報].[基準日住所２] "
                strSQL = strSQL & ",[個人情報].[通称名カナ],[個人情報].[英字氏名],[個人情報].[氏名利用区分] "
                strSQL = strSQL & ",[個人情報].[送付先住所１], [個人情報].[異動先住所１] "
                strSQL = strSQL & ",[個人情報].[送付先カナ] "
                strSQL = strSQL & ",[個人情報].[未申告] "

            Case "市川市"
                strSQL = strSQL & ",[個人情報].[課税状況],[個人情報].[在留資格] "
                strSQL = strSQL & ",[個人情報].[現住所１] AS 基準日住所１,[個人情報].[現住所２] AS 基準日住所２ "
                strSQL = strSQL & ",[個人情報].[平成27年度支給状況] "
                strSQL = strSQL & ",[個人情報].[定額給付リスト区分] "
            Case "新座市", "蕨市"
                strSQL = strSQL & ",(CASE WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所１ ELSE [個人情報].[現住所１] END) AS 基準日住所１ "
                strSQL = strSQL & ",(CASE WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所２ ELSE [個人情報].[現住所２] END) AS 基準日住所２ "
                strSQL = strSQL & ",[個人情報].[基準日住所１] AS 基準住所１,[個人情報].[基準日住所２] AS 基準住所２ "
                strSQL = strSQL & ",[個人情報].[送付先住所１] AS 送付先住所１, [個人情報].[異動先住所１] "
            Case "上尾市"
                strSQL = strSQL & ",[個人情報].[通称名カナ]"
                strSQL = strSQL & ",(CASE WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所１ ELSE [個人情報].[現住所１] END) AS 基準日住所１ "
                strSQL = strSQL & ",(CASE WHEN 異動先住所１ IS NOT NULL AND 異動先住所１ <> '' THEN 異動先住所２ ELSE [個人情報].[現住所２] END) AS 基準日住所２ "
                strSQL = strSQL & ",[個人情報].[基準日住所１] AS 基準住所１,[個人情報].[基準日住所２] AS 基準住所２ "
                strSQL = strSQL & ",[個人情報].[送付先住所１] AS 送付先住所１, [個人情報].[異動先住所１] "
            Case "久喜市"
                strSQL = strSQL & ",[個人情報].[基準日郵便番号],[個人情報].[基準日住所コード]"
                strSQL = strSQL & ",[個人情報].[基準日住所１],[個人情報].[基準日住所２] "
        End Select

        strSQL = strSQL & ",[振込情報].[支給方法区分], [振込情報].[金融機関区分], [振込情報].[口座種類コード], [振込情報].[口座番号], "
        strSQL = strSQL & "[振込情報].[口座名義人カナ], [振込情報].[金融機関コード], [振込情報].[支店コード], "
        strSQL = strSQL & " [銀行マスタ].[銀行名], [銀行マスタ].[支店名], "

        strSQL = strSQL & " [個人情報].[住民区分] AS 個人住民区分, "

        ' SUBSTRING is 1-based, so this reads the barcode's second character: '1' gives 0, '9'
        ' gives 1, anything else gives NULL.
        strSQL = strSQL & " (CASE WHEN SUBSTRING([定額給付情報].[バーコード],2,1) = '1' THEN 0 "
        strSQL = strSQL & " WHEN SUBSTRING([定額給付情報].[バーコード],2,1) = '9' THEN 1 END) AS 住民区分 "

        Select Case dJititaiData.市区町村名
            Case "佐倉市"
                ' 2 when no 振込情報 row matched the LEFT JOIN, 1 otherwise.
                strSQL = strSQL & " ,CASE WHEN 振込情報.世帯コード is null then 2 else 1 end as 口座情報有無"
            Case "市川市"
                strSQL = strSQL & " ,[個人情報].その他申請 as その他申請"
        End Select

        strSQL = strSQL & " FROM"
        ' 受給者ＤＢ物理名 is placed directly before the table name, so it has to carry its own trailing
        ' separator. The second opening parenthesis here is closed only after the 振込情報 join.
        strSQL = strSQL & " ((定額給付情報 INNER JOIN " & 受給者ＤＢ物理名 & "個人情報"
        strSQL = strSQL & " ON 定額給付情報.バーコード = " & 受給者ＤＢ物理名 & "個人情報.バーコード)"

        ' The alias 個人2 is referenced by the residency filter in the list search, and both exist
        ' only when no barcode is given. The join matches the household row whose 個人番号 equals
        ' 代表者番号.
        If dJititaiData.市区町村名 = "佐倉市" AndAlso pバーコード = "" Then
            strSQL = strSQL & " INNER JOIN (SELECT 住民区分 as 住区,バーコード as 世コ,個人番号 as 個番 FROM " & 受給者ＤＢ物理名 & "個人情報"
            If Me.chk2_1.Checked = True Then    '日本人
                strSQL = strSQL & " WHERE 住民区分 = '0') AS 個人2"
            ElseIf Me.chk2_2.Checked = True Then    '外国人
                strSQL = strSQL & " WHERE 住民区分 = '1') AS 個人2"
            End If

            strSQL = strSQL & " ON 定額給付情報.バーコード = 個人2.世コ AND 定額給付情報.代表者番号 = CAST(個人2.個番 AS bigint) "
        End If

        ' Rows with 削除フラグ '1' are excluded in the ON clause. A household without a live transfer
        ' row is therefore kept with NULL transfer columns instead of being dropped.
        strSQL = strSQL & " LEFT JOIN " & 受付ＤＢ物理名 & "振込情報 ON 定額給付情報.世帯コード = 振込情報.世帯コード AND"
        strSQL = strSQL & " 定額給付情報.種別コード = 振込情報.種別コード "
        strSQL = strSQL & " AND [振込情報].[削除フラグ] <> '1') "

        strSQL = strSQL & " LEFT JOIN "
        strSQL = strSQL & " " & 受付ＤＢ物理名 & "銀行マスタ "
        strSQL = strSQL & " ON [振込情報].[金融機関コード] = CAST([銀行マスタ].[銀行コード] AS smallint) "

        Select Case dJititaiData.市区町村名
            Case "市川市", "佐倉市"
                ' For code '9900` with a five-character branch code, the branch is rebuilt from
                ' its 2nd and 3rd characters plus '8' when the first character is '1', else '9'.
                ' Example: 12345 gives '238' and 21345 gives '139', each compared with the
                ' master's 支店コード as an int.
                strSQL = strSQL & "AND (CASE WHEN [振込情報].[金融機関コード] = '9900' AND LEN([振込情報].[支店コード]) = 5 "
                strSQL = strSQL & "THEN SUBSTRING(CONVERT(VARCHAR,[振込情報].[支店コード]),2,2) + "
                strSQL = strSQL & "(CASE WHEN LEFT([振込情報].[支店コード],1) = '1' THEN '8' ELSE '9' END) "
                strSQL = strSQL & "ELSE [振込情報].[支店コード] END) = CAST([銀行マスタ].[支店コード] AS int) "
            Case Else
                strSQL = strSQL & " AND [振込情報].[支店コード] = CAST([銀行マスタ].[支店コード] AS int) "
        End Select

        ' Part of the bank-master ON clause, so it narrows only which master row matches and never
        ' drops the household.
        strSQL = strSQL & " AND ([振込情報].[削除フラグ] = '0') "

        If pバーコード = "" Then
            ' Parentheses balance whether or not a status box is checked. With one, the ') AND ('
            ' step below closes the status group and opens the residency group. Without one, the
            ' residency terms sit in the group opened here.
            strSQL = strSQL & " WHERE ("
            strSQL = strSQL & " ([定額給付情報].[種別コード] = " & gSystemMode & ") "
            strSQL = strSQL & " AND ([定額給付情報].[世帯コード] > 0)"
            strSQL = strSQL & " AND ([定額給付情報].[世帯人数] > 0)"
            strSQL = strSQL & " AND ("

            If Me.chk1_1.Checked = True Then
                ' Each status uses its own date column, and both ends of the d開始日 to d終了日 range
                ' are inclusive. Status 1 below has no date filter.
                strWhere1 = " ([定額給付情報].[状態フラグ] = 2"
                strWhere1 = strWhere1 & " AND [定額給付情報].[返戻日] >= " & CDB.To日付型(d開始日) & ""
                strWhere1 = strWhere1 & " AND [定額給付情報].[返戻日] <= " & CDB.To日付型(d終了日) & ")"
                strSQL = strSQL & strWhere1
            End If

            If Me.chk1_2.Checked = True Then
                ' " OR " goes in only after an earlier status clause, so any non-empty set of
                ' boxes yields one OR chain.
                If strWhere1 <> "" Then
                    strSQL = strSQL & " OR "
                End If

                strWhere2 = " ([定額給付情報].[状態フラグ] = 5 AND [定額給付情報].[審査結果] = '1'"
                strWhere2 = strWhere2 & " AND [定額給付情報].[審査日] >= " & CDB.To日付型(d開始日) & ""
                strWhere2 = strWhere2 & " AND [定額給付情報].[審査日] <= " & CDB.To日付型(d終了日)
                ' Index 0 means no reason filter. The selected value is quoted with single quotes
                ' doubled.
                If Me.cmbFubiRiyu.SelectedIndex > 0 Then    '不備理由指定がある時
                    strWhere2 &= " AND [定額給付情報].[不備理由] = '" & Replace(CStr(Me.cmbFubiRiyu.SelectedValue & ""), "'", "''") & "'"
                End If
                strWhere2 = strWhere2 & ")"
                strSQL = strSQL & strWhere2
            End If

            If Me.chk1_3.Checked = True Then
                If strWhere1 <> "" Or strWhere2 <> "" Then
                    strSQL = strSQL & " OR "
                End If

                strWhere3 = " ([定額給付情報].[状態フラグ] = 8 AND [定額給付情報].[振込み結果] = '1'"
                strWhere3 = strWhere3 & " AND [定額給付情報].[振込み日] >= " & CDB.To日付型(d開始日) & ""
                strWhere3 = strWhere3 & " AND [定額給付情報].[振込み日] <= " & CDB.To日付型(d終了日) & ")"
                strSQL = strSQL & strWhere3
            End If

            If Me.chk1_4.Checked = True Then
                If strWhere1 <> "" Or strWhere2 <> "" Or strWhere3 <> "" Then
                    strSQL = strSQL & " OR "
                End If

                strWhere4 = " ([定額給付情報].[状態フラグ] = 1)"
                strSQL = strSQL & strWhere4
            End If

            If Me.chk1_5.Checked = True Then
                If strWhere1 <> "" Or strWhere2 <> "" Or strWhere3 <> "" Or strWhere4 <> "" Then
                    strSQL = strSQL & " OR "
                End If

                strWhere5 = " ([定額給付情報].[状態フラグ] = 3"
                strWhere5 = strWhere5 & " AND [定額給付情報].[再発送日] >= " & CDB.To日付型(d開始日) & ""
                strWhere5 = strWhere5 & " AND [定額給付情報].[再発送日] <= " & CDB.To日付型(d終了日) & ")"
                strSQL = strSQL & strWhere5
            End If

            If strWhere1 <> "" Or strWhere2 <> "" Or strWhere3 <> "" Or strWhere4 <> "" Or strWhere5 <> "" Then
                strSQL = strSQL & ") AND ("
            End If

            If Me.chk2_1.Checked = True Then    '国籍０のパターン
                Select Case dJititaiData.市区町村名
                    Case "佐倉市"
                        ' 個人2 is the 佐倉市 subquery joined above; other cities filter on 国籍区分
                        ' instead.
                        strWhere6 = " ([個人2].[住区] = '0') "
                    Case Else
                        strWhere6 = " ([定額給付情報].[国籍区分] = 0) "
                End Select

                strSQL = strSQL & strWhere6
            End If

            If Me.chk2_2.Checked = True Then    '国籍１のパターン
                If strWhere6 <> "" Then
                    strSQL = strSQL & " OR "
                End If
                Select Case dJititaiData.市区町村名
                    Case "佐倉市"
                        strWhere7 = " ([個人2].[住区] = '1') "
                    Case Else
                        strWhere7 = " ([定額給付情報].[国籍区分] = 1) "
                End Select
                strSQL = strSQL & strWhere7
            End If

            strSQL = strSQL & "))"

            ' Same category filter as in the barcode branch below; 市川市 adds none in mode 0.
            If gSystemMode = 0 Then  '20170227
                Select Case dJititaiData.市区町村名
                    Case "越谷市", "新座市", "上尾市", "蕨市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2') OR [個人情報].[続柄名] = '世帯主') "
                    Case "佐倉市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2','3')) "
                    Case "船橋市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2') OR ([個人情報].[臨時給付判定履歴] LIKE '%1%' OR [個人情報].[臨時給付判定履歴] LIKE '%2%')) "
                    Case "市川市"
                    Case Else
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2')) "
                End Select
            ElseIf gSystemMode = 1 Then    '20170227
                Select Case dJititaiData.市区町村名
                    Case "船橋市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[子育て給付金フラグ] IN ('1','2') OR ([個人情報].[子育て給付判定履歴] LIKE '%1%' OR [個人情報].[子育て給付判定履歴] LIKE '%2%')) "
                    Case Else
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[子育て給付金フラグ] IN ('1','2')) "
                End Select
            End If
            RePrint = False
            ' chkADD takes precedence over the number boxes and limits the result to rows never
            ' given a 送付番号.
            If Me.chkADD.Checked = True Then    '追加のみ
                strSQL = strSQL & " AND [定額給付情報].[送付番号] IS NULL "
            ElseIf Me.txtPNo1.Text.Trim <> "" And Me.txtPNo2.Text.Trim <> "" Then
                RePrint = True
                If Me.txtPNo1.Text.Trim = "0" And Me.txtPNo2.Text.Trim = "0" Then
                Else
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] IS NOT NULL "
                    ' Val gives 0 for text that does not start with a number, so "abc" becomes 0.
                    strSQL = strSQL & " AND ([定額給付情報].[送付番号] >= " & Val(Me.txtPNo1.Text.Trim)
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] <= " & Val(Me.txtPNo2.Text.Trim) & ")"
                End If
            Else
                ' At most one box is filled in this branch, so at most one bound is added.
                If Me.txtPNo1.Text.Trim <> "" Then
                    RePrint = True
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] IS NOT NULL "
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] >= " & Val(Me.txtPNo1.Text.Trim)
                End If
                If Me.txtPNo2.Text.Trim <> "" Then
                    RePrint = True
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] IS NOT NULL "
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] <= " & Val(Me.txtPNo2.Text.Trim)
                End If
            End If
            ' Sorted by 支給番号 first, then household, then the mode's own display order.
            strSQL = strSQL & " ORDER BY [定額給付情報].[支給番号], "
            strSQL = strSQL & 受給者ＤＢ物理名 & "[個人情報].[世帯コード], "
            If gSystemMode = 0 Then
                strSQL = strSQL & 受給者ＤＢ物理名 & "[個人情報].[臨給表示順]"
            Else
                strSQL = strSQL & 受給者ＤＢ物理名 & "[個人情報].[子育表示順]"
            End If
        Else
            strSQL = strSQL & " WHERE ("
            strSQL = strSQL & " ([定額給付情報].[種別コード] = " & gSystemMode & ") "
            ' The barcode is quoted with single quotes doubled.
            strSQL = strSQL & " AND ([定額給付情報].[バーコード] ='" & Replace(pバーコード, "'", "''") & "')"

            ' 船橋市 returns the barcode's rows in any status. Other cities limit them to statuses 1,
            ' 2 and 3, and to 5 or 8 only with a result of '1'.
            Select Case dJititaiData.市区町村名
                Case "船橋市"
                Case Else
                    strSQL = strSQL & " AND ([定額給付情報].[状態フラグ] = 1 OR [定額給付情報].[状態フラグ] = 2"
                    strSQL = strSQL & " OR [定額給付情報].[状態フラグ] = 3"
                    strSQL = strSQL & " OR ([定額給付情報].[状態フラグ] = 5 AND [定額給付情報].[審査結果] = '1')"
                    strSQL = strSQL & " OR ([定額給付情報].[状態フラグ] = 3 AND [定額給付情報].[審査結果] = '1')"
                    strSQL = strSQL & " OR ([定額給付情報].[状態フラグ] = 8 AND [定額給付情報].[振込み結果] = '1'))"
            End Select
            strSQL = strSQL & ")"

            If gSystemMode = 0 Then  '20170227
                Select Case dJititaiData.市区町村名
                    Case "越谷市", "新座市", "上尾市", "蕨市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2') OR [個人情報].[続柄名] = '世帯主') "
                    Case "佐倉市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2','3')) "
                    Case "船橋市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2') OR ([個人情報].[臨時給付判定履歴] LIKE '%1%' OR [個人情報].[臨時給付判定履歴] LIKE '%2%')) "
                    Case "市川市"
                    Case Else
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[定額給付額区分] IN ('1','2')) "
                End Select
            ElseIf gSystemMode = 1 Then    '20170227
                Select Case dJititaiData.市区町村名
                    Case "船橋市"
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[子育て給付金フラグ] IN ('1','2') OR ([個人情報].[子育て給付判定履歴] LIKE '%1%' OR [個人情報].[子育て給付判定履歴] LIKE '%2%')) "
                    Case Else
                        strSQL = strSQL & " AND (" & 受給者ＤＢ物理名 & "[個人情報].[子育て給付金フラグ] IN ('1','2')) "
                End Select
            End If

            strSQL = strSQL & " ORDER BY "
            If gSystemMode = 0 Then
                strSQL = strSQL & 受給者ＤＢ物理名 & "[個人情報].[臨給表示順]"
            Else
                strSQL = strSQL & 受給者ＤＢ物理名 & "[個人情報].[子育表示順]"
            End If
        End If

        'SQL作成END

        'データ抽出
        intCount = -1
        ' dKyuufuData is only emptied here, not filled.
        ReDim dKyuufuData(intCount)
        blnRtn = データ抽出(strSQL, mobjRecordSet, 9600)
        If blnRtn = True Then
            'すべてのレコードを取得
            With mobjRecordSet
                ' Only checks whether any row came back. The first row sets intCount to 0 and
                ' stops the loop, and mobjRecordSet stays open on that row.
                Do Until .EOF
                    intCount = UBound(dKyuufuData) + 1
                    If intCount >= 0 Then
                        Exit Do
                    End If
                    .MoveNext()
                Loop
            End With
        End If
        ' No rows counts as failure; the progress message is cleared before returning False.
        If blnRtn = False Or intCount = -1 Then
            ErrorMSG = "該当する給付情報が取得できませんでした"
            job_msg.Text = ""       '2016/2/20 add
            blnRtn = False
            Return (blnRtn)
        End If

        Return (blnRtn)

    End Function

End Class

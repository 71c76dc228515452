' Loads the rows for printing 申請書 and turns them into per-household print records. GetPrintData2
' first reads lookup tables into form fields: the highest 送付番号 of the current 種別コード into Max送付No,
' the 給付金区分 amounts into 給付金区分Info, and reason texts into dFubiData. It then builds one large
' SELECT from the form's check boxes and text boxes, gSystemMode and the city name in
' dJititaiData, and leaves the result open in mobjRecordSet. MakePrintData2 rewinds that recordset
' and groups its rows by 支給番号 into dPrintData, using 人数分確保 to grow the per-member arrays and
' 不備理由内容取得 to turn reason codes into text. MakePrintData2 therefore depends on GetPrintData2
' having returned True just before, and on the SQL selecting every column it reads for the current
' city.
Imports ADODB

Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース

    ''=================================================================================
    ''プロシージャ：GetPrintData2()
    ''機能：処理対象のデータをＤＢからとってくる.
    ''=================================================================================
    Private Function GetPrintData2() As Boolean
        ' blnRtn holds each データ抽出 result in turn; the value returned is the one from the last,
        ' main query, forced to False when that query yields no rows.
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

        ' The progress bar is reset and the label repainted through Application.DoEvents before
        ' the queries start, because the UI thread stays busy until the function returns.
        job_bar.Value = 0
        'メッセージ欄（2016/2/20 add)
        job_msg.Text = "出力データ抽出中...".ToString
        'メッセージ即時反映()
        Application.DoEvents()

        ' Max送付No stays -1 only if this query fails; a MAX aggregate always yields exactly one
        ' row, so on success the loop runs once and overwrites it.
        Max送付No = -1
        'SQL作成
        strSQL = ""
        strSQL = strSQL & "SELECT MAX(送付番号) as MaxSendNo"
        strSQL = strSQL & " FROM"
        strSQL = strSQL & " 定額給付情報"
        strSQL = strSQL & " WHERE "
        strSQL = strSQL & " (種別コード = " & gSystemMode & ") "
        blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
        'データ抽出
        'すべてのレコードを取得
        If blnRtn Then
            With mobjRecordSet
                Do Until .EOF
                    Max送付No = gobjDBRelate.GetDBInteger(.Fields("MaxSendNo").Value, 0)
                    .MoveNext()
                Loop
                ' Each lookup closes and releases the recordset so the next データ抽出 call can reuse
                ' mobjRecordSet; only the main query at the end leaves it open.
                .Close()
                mobjRecordSet = Nothing
            End With
        End If

        'SQL作成
        strSQL = ""
        strSQL = strSQL & "SELECT"
        strSQL = strSQL & " キー１,翻訳１,翻訳２"
        strSQL = strSQL & " FROM"
        ' Mode 0 reads the 定額給付額区分 view and any other mode the 子育て給付金区分 view; MakePrintData2 uses
        ' the same gSystemMode test to pick which person column it matches against this table.
        If gSystemMode = 0 Then
            strSQL = strSQL & " v項目名_定額給付額区分"
        Else
            strSQL = strSQL & " v項目名_子育て給付金区分"
        End If
        strSQL = strSQL & " ORDER BY キー１"
        blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
        intCount = -1
        ' ReDim to -1 gives an empty array with upper bound -1, so the first row lands at index 0
        ' via GetUpperBound(0) + 1 and each further row grows the array by one.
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
            mobjRecordSet.Close()
            mobjRecordSet = Nothing
        Else
            ' Without the amount table no household totals can be built, so among the lookup
            ' queries this is the only one whose failure ends the function with False.
            ErrorMSG = "給付金区分情報が取得できませんでした"
            Return (blnRtn)
        End If

        ' フラグ decides whether the 不備 and 振込み障害 reason lists are loaded; in 佐倉市 a checked chkKumi
        ' also sets it, so there the 組戻し list further down is skipped.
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
            ' The array is emptied only here; the 振込み障害 list below appends to it, so after both
            ' queries dFubiData holds the state-5 entries followed by the state-8 entries.
            ReDim dFubiData(intCount)
            'データ抽出
            If blnRtn = True Then
                'すべてのレコードを取得
                Do Until mobjRecordSet.EOF
                    ' The next index comes from UBound of the array rather than from intCount, so
                    ' appending stays correct even when an earlier query left the array empty.
                    intCount = UBound(dFubiData) + 1
                    ReDim Preserve dFubiData(intCount)
                    dFubiData(intCount).状態フラグ = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("状態").Value, 0)
                    dFubiData(intCount).不備理由 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("キー1").Value, 0)
                    dFubiData(intCount).不備理由内容 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("翻訳1").Value)
                    mobjRecordSet.MoveNext()
                Loop
                mobjRecordSet.Close()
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
                mobjRecordSet.Close()
                mobjRecordSet = Nothing
            End If
        End If

        ''組戻し理由の取得
        If chkKumi.Checked = True And フラグ = False Then
            strSQL = "SELECT キー1, 翻訳1 FROM v項目名_組戻し理由 "
            strSQL = strSQL & "ORDER BY キー1"
            blnRtn = データ抽出(strSQL, mobjRecordSet, 30)
            intCount = -1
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
                mobjRecordSet.Close()
                mobjRecordSet = Nothing
            End If
        End If

        'SQL作成
        strSQL = ""
        strSQL = strSQL & "SELECT "
        ' The limit counts joined rows, one per member, not households, so the last household may
        ' arrive with only some of its members.
        If chk60.Checked = True Then
            strSQL = strSQL & "TOP 60 "
        End If
        strSQL = strSQL & " [定額給付情報].[種別コード],[定額給付情報].[国籍区分],[定額給付情報].[世帯コード],"
        strSQL = strSQL & " [定額給付情報].[代表者番号],[定額給付情報].[バーコード],[定額給付情報].[申請者番号],"
        strSQL = strSQL & " [定額給付情報].[支給番号],[定額給付情報].[状態フラグ],[定額給付情報].[審査日時],"

        If dJititaiData.市区町村名 = "富士宮市" Then    '20150827
            strSQL = strSQL & "[定額給付情報].[受付日],[定額給付情報].[審査日],"
        End If

        ' 出力不備理由 carries the 不備 reason for states 5 and 3 and the 振込み障害 reason for state 8, each
        ' only when its result column is '1'; every other row gets NULL. MakePrintData2 passes it
        ' with the state to 不備理由内容取得.
        strSQL = strSQL & " (CASE "
        strSQL = strSQL & " WHEN (状態フラグ = 5 OR 状態フラグ = 3) AND 審査結果 = '1' THEN 不備理由"
        strSQL = strSQL & " WHEN 状態フラグ = 8 AND 振込み結果 = '1' THEN 振込み障害理由"
        strSQL = strSQL & " ELSE NULL END) AS 出力不備理由, "
        strSQL = strSQL & " [組戻し理由],"

        strSQL = strSQL & " [定額給付情報].[送付番号],[定額給付情報].[再送付番号],"

        strSQL = strSQL & " [個人情報].[個人番号],"
        ' 氏名 falls back to カナ氏名 when 漢字氏名 is NULL or empty.
        strSQL = strSQL & " (CASE "
        strSQL = strSQL & " WHEN 漢字氏名 IS NOT NULL AND 漢字氏名 <> '' THEN 漢字氏名"
        strSQL = strSQL & " ELSE カナ氏名 END) AS 氏名, [個人情報].[カナ氏名], [個人情報].[通称名漢字],"


        ' Only the displayed birth date varies by city, through the era format and the last
        ' argument of ASFN_日付変換; 生年月日西暦 and the raw 生年月日値 below are the same for every city.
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

        ' The four address CASEs test the same columns in the same order, so 郵便番号, 住所コード, 住所１ and
        ' 住所２ always come from one source: 送付先 when 送付先住所１ is non-empty, else 異動先 when 異動先住所１ is
        ' non-empty, else 現住所. For example an empty 送付先住所１ with 異動先住所１ set yields 異動先郵便番号 and
        ' 異動先住所１/２.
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

        ' 送付先住所使用 is 1 exactly when the first branch above applies; MakePrintData2 uses it to
        ' decide 市内外.
        strSQL = strSQL & " (CASE WHEN 送付先住所１ IS NOT NULL AND 送付先住所１ <> '' THEN 1 ELSE 0 END) AS 送付先住所使用, "

        strSQL = strSQL & " [個人情報].[定額給付額区分],[個人情報].[子育て給付金フラグ],"
        strSQL = strSQL & " [個人情報].[国籍区分] AS 個人国籍区分,"
        strSQL = strSQL & " [個人情報].[消除事由コード],[個人情報].[異動先住所１],[個人情報].[異動先自治体コード],"
        strSQL = strSQL & " [個人情報].[現住所郵便番号],[個人情報].[現住所１],[個人情報].[現住所２],"
        strSQL = strSQL & " [個人情報].[生年月日] as 生年月日値 "
        strSQL = strSQL & " ,[個人情報].[送付先宛名] "

        ' The 13 加算項目 columns are selected only in mode 0, matching MakePrintData2, which reads
        ' them only when gSystemMode is 0.
        If gSystemMode = 0 Then
            strSQL = strSQL & ",[個人情報].[加算項目０１],[個人情報].[加算項目０２],[個人情報].[加算項目０３],[個人情報].[加算項目０４],"
            strSQL = strSQL & " [個人情報].[加算項目０５],[個人情報].[加算項目０６],[個人情報].[加算項目０７],[個人情報].[加算項目０８],"
            strSQL = strSQL & " [個人情報].[加算項目０９],[個人情報].[加算項目１０],[個人情報].[加算項目１１],[個人情報].[加算項目１２],"
            strSQL = strSQL & " [個人情報].[加算項目１３]"
        End If

        ' Each city case adds the columns MakePrintData2 reads for that city alone; a column read
        ' there for a city must be selected here for the same city, or the Fields lookup raises an
        ' error at run time.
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

        ' 住民区分 comes from the second character of バーコード: '1' gives 0, '9' gives 1 and any other
        ' character NULL, which MakePrintData2 reads through GetDBInteger with default 0.
        strSQL = strSQL & " (CASE WHEN SUBSTRING([定額給付情報].[バーコード],2,1) = '1' THEN 0 "
        strSQL = strSQL & " WHEN SUBSTRING([定額給付情報].[バーコード],2,1) = '9' THEN 1 END) AS 住民区分 "

        Select Case dJititaiData.市区町村名
            Case "佐倉市"
                ' 口座情報有無 is 1 when a 振込情報 row was joined and 2 when the LEFT JOIN found none.
                strSQL = strSQL & " ,CASE WHEN 振込情報.世帯コード is null then 2 else 1 end as 口座情報有無"
            Case "市川市"
                strSQL = strSQL & " ,[個人情報].その他申請 as その他申請"
        End Select

        strSQL = strSQL & " FROM"
        ' 個人情報 is joined by バーコード, giving one row per member of the household, which is why the
        ' result holds several rows per 支給番号.
        strSQL = strSQL & " ((定額給付情報 INNER JOIN " & 受給者ＤＢ物理名 & "個人情報"
        strSQL = strSQL & " ON 定額給付情報.バーコード = " & 受給者ＤＢ物理名 & "個人情報.バーコード)"

        ' For a 佐倉市 list, 個人2 is a second copy of 個人情報 joined on both バーコード and 代表者番号 = 個人番号, so
        ' it matches only the representative; with one of chk2_1 or chk2_2 checked it is filtered
        ' by 住民区分, so the representative's 住民区分 decides whether the whole household is kept.
        If dJititaiData.市区町村名 = "佐倉市" AndAlso pバーコード = "" Then
            strSQL = strSQL & " INNER JOIN (SELECT 住民区分 as 住区,バーコード as 世コ,個人番号 as 個番 FROM " & 受給者ＤＢ物理名 & "個人情報"
            If Me.chk2_1.Checked = True And Me.chk2_2.Checked = True Then    '日本人・外国人
                strSQL = strSQL & ") AS 個人2"
            ElseIf Me.chk2_1.Checked = True Then    '日本人
                strSQL = strSQL & " WHERE 住民区分 = '0') AS 個人2"
            ElseIf Me.chk2_2.Checked = True Then    '外国人
                strSQL = strSQL & " WHERE 住民区分 = '1') AS 個人2"
            End If

            strSQL = strSQL & " ON 定額給付情報.バーコード = 個人2.世コ AND 定額給付情報.代表者番号 = CAST(個人2.個番 AS bigint) "
        End If

        ' The closing parenthesis ends the nested joins opened after FROM; the 削除フラグ test sits in
        ' the ON clause, so a deleted 振込情報 row is simply not joined and the person row still
        ' returns with NULL account columns.
        strSQL = strSQL & " LEFT JOIN " & 受付ＤＢ物理名 & "振込情報 ON 定額給付情報.世帯コード = 振込情報.世帯コード AND"
        strSQL = strSQL & " 定額給付情報.種別コード = 振込情報.種別コード "
        strSQL = strSQL & " AND [振込情報].[削除フラグ] <> '1') "

        strSQL = strSQL & " LEFT JOIN "
        strSQL = strSQL & " " & 受付ＤＢ物理名 & "銀行マスタ "
        ' The master's code is cast to a number before comparing, so a master code written with
        ' leading zeros such as '0005' matches 5.
        strSQL = strSQL & " ON [振込情報].[金融機関コード] = CAST([銀行マスタ].[銀行コード] AS smallint) "

        Select Case dJititaiData.市区町村名
            Case "市川市", "佐倉市"
                ' For these two cities a 5-digit 支店コード under 金融機関コード 9900 is rewritten before
                ' matching: characters 2 and 3 followed by '8' when the first character is '1',
                ' else '9'. For example 12345 becomes '23' + '8' = '238', compared with the
                ' master's 支店コード cast to int.
                strSQL = strSQL & "AND (CASE WHEN [振込情報].[金融機関コード] = '9900' AND LEN([振込情報].[支店コード]) = 5 "
                strSQL = strSQL & "THEN SUBSTRING(CONVERT(VARCHAR,[振込情報].[支店コード]),2,2) + "
                strSQL = strSQL & "(CASE WHEN LEFT([振込情報].[支店コード],1) = '1' THEN '8' ELSE '9' END) "
                strSQL = strSQL & "ELSE [振込情報].[支店コード] END) = CAST([銀行マスタ].[支店コード] AS int) "
            Case Else
                strSQL = strSQL & " AND [振込情報].[支店コード] = CAST([銀行マスタ].[支店コード] AS int) "
        End Select

        ' This condition is part of the 銀行マスタ ON clause, so it only limits which rows receive 銀行名
        ' and 支店名, not which rows are returned.
        strSQL = strSQL & " AND ([振込情報].[削除フラグ] = '0') "

        ' Without pバーコード the query selects a list by state and date range from the form; with one
        ' it selects that single household's rows.
        If pバーコード = "" Then
            strSQL = strSQL & " WHERE ("
            strSQL = strSQL & " ([定額給付情報].[種別コード] = " & gSystemMode & ") "
            strSQL = strSQL & " AND ([定額給付情報].[世帯コード] > 0)"
            strSQL = strSQL & " AND ([定額給付情報].[世帯人数] > 0)"
            strSQL = strSQL & " AND ("

            ' Each checked state box adds one bracketed condition, joined to earlier ones by OR;
            ' the strWhere variables only record what was written so the next condition knows
            ' whether an OR is needed. For example chk1_1 and chk1_3 give "(state 2 ...) OR (state
            ' 8 ...)".
            If Me.chk1_1.Checked = True Then
                strWhere1 = " ([定額給付情報].[状態フラグ] = 2"
                ' Every dated condition uses the same d開始日 to d終了日 range, inclusive at both ends,
                ' on the date column of its own state: 返戻日, 審査日, 振込み日 or 再発送日.
                strWhere1 = strWhere1 & " AND [定額給付情報].[返戻日] >= " & CDB.To日付型(d開始日) & ""
                strWhere1 = strWhere1 & " AND [定額給付情報].[返戻日] <= " & CDB.To日付型(d終了日) & ")"
                strSQL = strSQL & strWhere1
            End If

            If Me.chk1_2.Checked = True Then
                If strWhere1 <> "" Then
                    strSQL = strSQL & " OR "
                End If

                strWhere2 = " ([定額給付情報].[状態フラグ] = 5 AND [定額給付情報].[審査結果] = '1'"
                strWhere2 = strWhere2 & " AND [定額給付情報].[審査日] >= " & CDB.To日付型(d開始日) & ""
                strWhere2 = strWhere2 & " AND [定額給付情報].[審査日] <= " & CDB.To日付型(d終了日)
                ' Index 0 of cmbFubiRiyu means no reason chosen; any other choice adds its
                ' SelectedValue as a quoted literal, with apostrophes doubled so the value stays
                ' one literal.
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

                ' State 1 has no date condition, so chk1_4 takes every state-1 row whatever the
                ' range.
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

            ' The state group is closed and the nationality group opened only when at least one
            ' state condition was written; the two nationality conditions are joined by OR, and
            ' the final "))" closes that group and the WHERE bracket.
            If strWhere1 <> "" Or strWhere2 <> "" Or strWhere3 <> "" Or strWhere4 <> "" Or strWhere5 <> "" Then
                strSQL = strSQL & ") AND ("
            End If

            If Me.chk2_1.Checked = True Then    '国籍０のパターン
                Select Case dJititaiData.市区町村名
                    ' In 佐倉市 nationality is judged from the representative's 住民区分 in 個人2;
                    ' elsewhere from 国籍区分 on 定額給付情報.
                    Case "佐倉市"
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

            ' The per-person target test depends on mode and city: in mode 0 most cities keep
            ' 定額給付額区分 '1' or '2', some also keep the 世帯主 row or members with 1 or 2 in 臨時給付判定履歴,
            ' 佐倉市 also accepts '3', and 市川市 adds no test; mode 1 tests 子育て給付金フラグ instead. The
            ' barcode branch below repeats these rules.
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
            ' With chkADD only rows never given a 送付番号 are taken and the bound boxes are ignored.
            ' RePrint becomes True whenever a bound was entered, including "0" to "0", which adds
            ' no condition and so returns sent and unsent rows alike.
            RePrint = False
            If Me.chkADD.Checked = True Then    '追加のみ
                strSQL = strSQL & " AND [定額給付情報].[送付番号] IS NULL "
            ElseIf Me.txtPNo1.Text.Trim <> "" And Me.txtPNo2.Text.Trim <> "" Then
                RePrint = True
                If Me.txtPNo1.Text.Trim = "0" And Me.txtPNo2.Text.Trim = "0" Then
                Else
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] IS NOT NULL "
                    ' Val reads the leading number of the text and gives 0 when there is none;
                    ' "120" to "150" keeps 送付番号 120 through 150 inclusive, and with only one box
                    ' filled the range is open on the other side.
                    strSQL = strSQL & " AND ([定額給付情報].[送付番号] >= " & Val(Me.txtPNo1.Text.Trim)
                    strSQL = strSQL & " AND [定額給付情報].[送付番号] <= " & Val(Me.txtPNo2.Text.Trim) & ")"
                End If
            Else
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
            ' Ordering by 支給番号 first keeps each household's rows together, which MakePrintData2
            ' needs because it opens a new household whenever 支給番号 changes; members then follow
            ' the mode's display order.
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
            ' The barcode is quoted with apostrophes doubled. For every city except 船橋市 the
            ' household must also be in one of the listed states; 船橋市 takes it in any state.
            strSQL = strSQL & " AND ([定額給付情報].[バーコード] ='" & Replace(pバーコード, "'", "''") & "')"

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

            ' All rows share the one バーコード, so only the display order is set.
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
        ' dKyuufuData is only emptied here; the loop below does not fill it but tests whether the
        ' query returned any row.
        ReDim dKyuufuData(intCount)
        blnRtn = データ抽出(strSQL, mobjRecordSet, 9600)
        If blnRtn = True Then
            'すべてのレコードを取得
            With mobjRecordSet
                Do Until .EOF
                    ' On the first row UBound of the empty array is -1, so intCount becomes 0 and
                    ' the loop exits without MoveNext; intCount stays -1 only when there is no
                    ' row, and the recordset stays open for MakePrintData2.
                    intCount = UBound(dKyuufuData) + 1
                    If intCount >= 0 Then
                        Exit Do
                    End If
                    .MoveNext()
                Loop
            End With
        End If
        ' A failed query and an empty result both end with False and ErrorMSG, and the label is
        ' cleared since no output follows.
        If blnRtn = False Or intCount = -1 Then
            ErrorMSG = "該当する給付情報が取得できませんでした"
            job_msg.Text = ""       '2016/2/20 add
            blnRtn = False
            Return (blnRtn)
        End If

        ' True here means mobjRecordSet is open with at least one row, which MakePrintData2
        ' requires.
        Return (blnRtn)

    End Function

    ''=================================================================================
    ''プロシージャ：MakePrintData2()
    ''機能：GetPrintData2 の抽出結果を支給番号ごとの印刷データ(dPrintData)にまとめる.
    ''=================================================================================
    ''' <summary>
    ''' One PRINT_DATA per 支給番号 from the rows GetPrintData2 left in mobjRecordSet. The member
    ''' whose 個人番号 is the 代表者番号 takes slot 0 and gives the address, the addressee and
    ''' 代表者番号 (a household whose representative is not among the rows keeps 代表者番号 Nothing,
    ''' and SetPrintData skips it); the others take slots 1, 2, ... in query order. Amounts come from
    ''' 給付金区分Info by each member's 区分 (基準額 is 区分 1's amount per member), ages are counted at
    ''' gDATE_DATUM, and ソート orders the households by postal code.
    ''' </summary>
    Private Sub MakePrintData2()
        ' i is the current household's index in dPrintData; next人 is the next free slot after 0,
        ' and total, base and count are the running sums for the current household, all reset when
        ' 支給番号 changes.
        Dim i As Integer = -1
        Dim slot As Integer
        Dim next人 As Integer
        ' Starting at Long.MinValue makes the first row open household 0 for any ordinary 支給番号,
        ' including the default 0.
        Dim old支給番号 As Long = Long.MinValue
        Dim total As Long
        Dim base As Long
        Dim count As Integer
        Dim 区分 As Integer
        ' If(..., "") keeps the string comparisons and StartsWith below working when the city name
        ' is Nothing.
        Dim 市区町村名 As String = If(dJititaiData.市区町村名, "")
        ' 加算項目０１ to １３ give the addition numbers: ０１ to ０３ are all number 1, and １０ is 8
        ' for the value "1" and 9 for any other.
        Dim 加算番号() As String = {"1", "1", "1", "2", "3", "4", "5", "6", "7", "8", "10", "11", "12"}

        ' Emptied first so a repeated call does not keep households from an earlier run.
        ReDim dPrintData(-1)
        With mobjRecordSet
            ' MoveFirst rewinds the recordset GetPrintData2 left open, so this method runs only
            ' after that function returned True.
            .MoveFirst()
            Do Until .EOF
                Dim 支給番号 As Long = gobjDBRelate.GetDBLong(.Fields("支給番号").Value, 0)
                If 支給番号 <> old支給番号 Then
                    old支給番号 = 支給番号
                    i += 1
                    ReDim Preserve dPrintData(i)
                    人数分確保(dPrintData(i), Math.Max(15, PMaxCnt + DaihyoCnt) - 1)
                    With dPrintData(i)
                        .バーコード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("バーコード").Value)
                        .照会番号 = .バーコード
                        .世帯コード = gobjDBRelate.GetDBLong(mobjRecordSet.Fields("世帯コード").Value, 0)
                        .国籍区分 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("国籍区分").Value, 0)
                        .送付番号 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("送付番号").Value, 0)
                        .再送付番号 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("再送付番号").Value, 0)
                        .審査日時 = gobjDBRelate.GetDBDate(mobjRecordSet.Fields("審査日時").Value)
                        .住民区分 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("住民区分").Value, 0)
                        .発送日 = C日付.和暦変換(d発送日, "gy年M月d日")
                        ' The household's reason text comes from its first row only; 不備理由内容取得
                        ' matches the state and both reason keys against dFubiData.
                        .不備理由内容 = 不備理由内容取得(gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("状態フラグ").Value, 0),
                                                gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("出力不備理由").Value, 0),
                                                gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("組戻し理由").Value, 0))
                        .銀行名 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("銀行名").Value)
                        .支店名 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("支店名").Value)
                        .金融機関区分 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("金融機関区分").Value)
                        .金融機関コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("金融機関コード").Value)
                        .支店コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("支店コード").Value)
                        .口座種別コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("口座種類コード").Value)
                        ' "0" gives 普通, "1" gives 当座, anything else an empty string.
                        .口座種目 = If(.口座種別コード = "0", "普通", If(.口座種別コード = "1", "当座", ""))
                        .口座番号 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("口座番号").Value)
                        .口座名義人 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("口座名義人カナ").Value)
                        ' Cleared for every household so that, for cities that never read them,
                        ' these fields are empty strings rather than Nothing.
                        .基準日郵便番号 = ""
                        .基準日住所１ = ""
                        .基準日住所２ = ""
                        .基準住所１ = ""
                        .基準住所２ = ""
                        .本世帯コード = ""
                        .口座情報有無 = ""
                        .前年度管理番号 = ""
                        .外国人含む = ""
                        .未申告含む = ""
                        .重複対象 = ""
                        ' Columns that GetPrintData2 selects for these cities only.
                        Select Case 市区町村名
                            Case "佐倉市"
                                .本世帯コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("本世帯コード").Value)
                                .口座情報有無 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("口座情報有無").Value)
                                .前年度管理番号 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("前年度バーコード").Value)
                            Case "船橋市"
                                .本世帯コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("本世帯コード").Value)
                        End Select
                    End With
                    ' When a household opens, member slots restart at 1 and the sums at zero.
                    next人 = 1
                    total = 0
                    base = 0
                    count = 0
                End If

                Dim 個人番号 As Long = gobjDBRelate.GetDBLong(.Fields("個人番号").Value, 0)
                Dim 代表者番号 As Long = gobjDBRelate.GetDBLong(.Fields("代表者番号").Value, 0)
                ' The member whose 個人番号 equals 代表者番号 goes to slot 0 wherever its row falls; the
                ' others take 1, 2, ... in query order, and the arrays grow when a slot passes the
                ' reserved ones. A second row carrying the representative's number would overwrite
                ' slot 0 while still raising count.
                If 個人番号 = 代表者番号 Then
                    slot = 0
                Else
                    slot = next人
                    next人 += 1
                End If
                人数分確保(dPrintData(i), slot)

                With dPrintData(i)
                    ' Address, addressee and 基準日 fields are read only from the slot-0 row.
                    If slot = 0 Then
                        .代表者番号 = 代表者番号.ToString()
                        .送付先住所使用 = (gobjDBRelate.GetDBInteger(mobjRecordSet.Fields("送付先住所使用").Value, 0) = 1)
                        ' GetPrintData2 chose the address: 送付先 or 異動先 lie outside the city, 現住所 inside.
                        .市内外 = If(.送付先住所使用 OrElse gobjDBRelate.GetDBString(mobjRecordSet.Fields("異動先住所１").Value).Trim() <> "", 1, 0)
                        ' Val turns the text into a number and Format pads it to 7 digits,
                        ' restoring a leading zero: "0791234" gives 791234, then "0791234", then
                        ' "079-1234" below; an empty code gives "000-0000".
                        Dim 郵便番号 As String = Format(Val(gobjDBRelate.GetDBString(mobjRecordSet.Fields("郵便番号").Value)), "0000000")
                        Dim 住所１ As String = gobjDBRelate.GetDBString(mobjRecordSet.Fields("住所１").Value)
                        Dim 住所２ As String = gobjDBRelate.GetDBString(mobjRecordSet.Fields("住所２").Value)
                        ' With 市名付加 an address in the city gets the city's name in front, unless it
                        ' starts with it already or names a prefecture.
                        If bln住所市名付加 AndAlso .市内外 = 0 AndAlso Not 住所１.StartsWith(市区町村名) AndAlso Not 住所１.Contains("県") Then
                            住所１ = 市区町村名 & 住所１
                        End If
                        .郵便番号 = 郵便番号.Substring(0, 3) & "-" & 郵便番号.Substring(3, 4)
                        ' The customer barcode gets the 7-digit code without a hyphen, 住所１ after
                        ' any city prefix, and 住所２ behind a full-width space.
                        .カスタマーバーコード = CBar処理(郵便番号, 住所１, "　" & 住所２)
                        .住所コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("住所コード").Value)
                        .cb住所1 = 住所１
                        .cb住所2 = 住所２
                        .CSV住所１ = 住所１
                        .CSV住所２ = 住所２
                        ' Each address line fills two rows of 20 characters.
                        .住所1 = Strings.Left(住所１, 20)
                        .住所2 = Mid(住所１, 21)
                        .住所3 = Strings.Left(住所２, 20)
                        .住所4 = Mid(住所２, 21)
                        ' 住所2 and 住所4 take all remaining characters, so a 45-character 住所１ splits
                        ' into 20 and 25 and sets 文字数超過 to 1; lines of 40 characters or fewer
                        ' leave it 0.
                        .文字数超過 = If(Len(住所１) > 40 OrElse Len(住所２) > 40, 1, 0)
                        .現住所郵便番号 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("現住所郵便番号").Value)
                        .現住所１ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("現住所１").Value)
                        .現住所２ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("現住所２").Value)
                        ' The addressee is 送付先宛名 when there is one, else the representative: 20, 20
                        ' and the rest.
                        Dim 送付氏名 As String = gobjDBRelate.GetDBString(mobjRecordSet.Fields("送付先宛名").Value).Trim()
                        If 送付氏名 = "" Then 送付氏名 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("氏名").Value)
                        .CSV送付氏名 = 送付氏名
                        ' A 50-character name gives 20, 20 and 10; unlike the address, the second
                        ' part is capped at 20 and the third takes the rest.
                        .送付氏名1 = Strings.Left(送付氏名, 20)
                        .送付氏名2 = Mid(送付氏名, 21, 20)
                        .送付氏名3 = Mid(送付氏名, 41)
                        ' These cases read exactly the 基準日 and 基準 columns GetPrintData2 selects
                        ' for each city; 市川市, 新座市, 蕨市 and 上尾市 get 基準日住所 from aliases computed in
                        ' the query.
                        Select Case 市区町村名
                            Case "佐倉市", "富士宮市", "船橋市", "久喜市"
                                .基準日郵便番号 = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準日郵便番号").Value)
                                .基準日住所コード = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準日住所コード").Value)
                                .基準日住所１ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準日住所１").Value)
                                .基準日住所２ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準日住所２").Value)
                            Case "市川市", "新座市", "蕨市", "上尾市"
                                .基準日住所１ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準日住所１").Value)
                                .基準日住所２ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準日住所２").Value)
                        End Select
                        Select Case 市区町村名
                            Case "富士宮市", "新座市", "蕨市", "上尾市"
                                .基準住所１ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準住所１").Value)
                                .基準住所２ = gobjDBRelate.GetDBString(mobjRecordSet.Fields("基準住所２").Value)
                        End Select
                    End If

                    ' Per-member fields go into the member's own slot; reserved slots beyond the
                    ' household's members keep "".
                    .氏名(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("氏名").Value)
                    .カナ氏名(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("カナ氏名").Value)
                    .続柄(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("続柄名").Value)
                    .個人番号(slot) = 個人番号.ToString()
                    .個人国籍区分(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("個人国籍区分").Value)
                    .個人住民区分(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("個人住民区分").Value)
                    .性別(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("性別").Value)
                    ' 外生年月日西暦: a foreign resident's birth date in the western calendar.
                    If d外生年月日西暦 AndAlso .個人国籍区分(slot) = "1" Then
                        .生年月日(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("生年月日西暦").Value)
                    Else
                        .生年月日(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("生年月日").Value)
                    End If
                    Dim 生年月日 As Date = gobjDBRelate.GetDBDate(mobjRecordSet.Fields("生年月日値").Value)
                    ' When GetDBDate gives Date.MinValue, 生年月日値 and 年齢 stay "" and no age is
                    ' computed; ages are counted on gDATE_DATUM, not on today.
                    If 生年月日 <> Date.MinValue Then
                        .生年月日値(slot) = 生年月日.ToString("yyyy/MM/dd")
                        .年齢(slot) = 年齢計算(Format(gDATE_DATUM, "yyyy/MM/dd"), .生年月日値(slot)).ToString()
                    End If
                    ' One member with 個人国籍区分 "1" marks the whole household, and the mark is not
                    ' cleared again within it.
                    If .個人国籍区分(slot) = "1" Then .外国人含む = "1"

                    区分 = gobjDBRelate.GetDBInteger(mobjRecordSet.Fields(If(gSystemMode = 0, "定額給付額区分", "子育て給付金フラグ")).Value, 0)
                    ' Each member adds the amount of its own 区分 to total and the 区分 1 amount to
                    ' base. With 区分 1 at 10000 and 区分 2 at 15000, members of 区分 1 and 2 give total
                    ' 25000, base 20000 and 加算額計 5,000円; a member whose 区分 matches no entry adds
                    ' nothing to total but still 10000 to base.
                    For Each info As mdlメイン.s給付金区分 In 給付金区分Info
                        If info.区分ID = 区分 Then
                            .給付額(slot) = info.区分名称
                            .給付額値(slot) = info.区分金額.ToString()
                            .給付対象(slot) = "1"
                            total += info.区分金額
                        End If
                        If info.区分ID = 1 Then base += info.区分金額
                    Next

                    If gSystemMode = 0 Then
                        For n As Integer = 0 To 12
                            ' The column name pads n + 1 to two digits and widens it with StrConv,
                            ' so n = 9 gives 加算項目１０; a positive value appends a space and the
                            ' number, so 加算項目０２ = "1" and 加算項目１０ = "2" give " 1 9".
                            Dim 値 As String = gobjDBRelate.GetDBString(mobjRecordSet.Fields("加算項目" & StrConv((n + 1).ToString("00"), VbStrConv.Wide)).Value)
                            If Val(値) > 0 Then
                                .加算対象番号(slot) &= " " & If(n = 9 And 値 <> "1", "9", 加算番号(n))
                            End If
                        Next
                    End If
                    ' The flag is "1" once any addition number was appended; in mode 1 no numbers
                    ' are read and the flag stays "0".
                    .加算フラグ(slot) = If(.加算対象番号(slot) <> "", "1", "0")

                    Select Case 市区町村名
                        Case "佐倉市"
                            .扶養主フラグ(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("扶養主フラグ").Value)
                            .被扶養者フラグ(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("被扶養者フラグ").Value)
                        Case "市川市"
                            .課税状況(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("課税状況").Value)
                            .個人在留資格(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("在留資格").Value)
                            .H27支給状況(slot) = gobjDBRelate.GetDBString(mobjRecordSet.Fields("平成27年度支給状況").Value)
                        Case "船橋市"
                            ' 未申告 is kept per member, and one such member sets 未申告含む for the
                            ' household.
                            .対象者(slot).未申告 = (gobjDBRelate.GetDBString(mobjRecordSet.Fields("未申告").Value) = "1")
                            If .対象者(slot).未申告 Then .未申告含む = "1"
                    End Select

                    ' The totals are rewritten on every row, so the household's last row leaves them.
                    count += 1
                    .給付対象数 = count.ToString()
                    ' 加算対象数 counts the slots holding any addition number; blank reserved slots are
                    ' "" and not counted. The amounts are formatted with thousands separators, so
                    ' 25000 gives "25,000円" and 0 gives "0円".
                    .加算対象数 = .加算対象番号.Count(Function(x) x <> "").ToString()
                    .給付額計 = Format(total, "#,###,##0") & "円"
                    .基準額計 = Format(base, "#,###,##0") & "円"
                    .加算額計 = Format(total - base, "#,###,##0") & "円"
                    ' ソート joins the hyphenated postal code with 支給番号 padded to 12 digits, such as
                    ' "079-1234000000001234"; rows read before the representative's row have no
                    ' 郵便番号 yet, but the last row rewrites ソート.
                    .ソート = .郵便番号 & 支給番号.ToString("000000000000")
                End With

                ' The count shown is households, not rows, and DoEvents repaints the label during
                ' the loop.
                job_msg.Text = "出力データ格納中(" & (i + 1) & "件)..."
                Application.DoEvents()
                .MoveNext()
            Loop
        End With
    End Sub

    ''' <summary>
    ''' Makes every per-member array of p reach index last; new slots are empty.
    ''' </summary>
    Private Sub 人数分確保(ByRef p As PRINT_DATA, ByVal last As Integer)
        ' The length of 氏名 stands for every array because, in this file, all of them are resized
        ' only here and together; a new PRINT_DATA with 氏名 Nothing starts from index 0.
        Dim first As Integer = If(p.氏名 Is Nothing, 0, p.氏名.Length)
        ' Nothing changes when the arrays already reach last: length 15 with last 14 returns at
        ' once, while last 15 grows them to 16 and blanks only index 15.
        If last < first Then Return
        ' ReDim Preserve keeps values already written; 対象者, 高齢者向け給付金受給 and 遺族障害年金受給 grow with the
        ' others but are not set in the loop below.
        ReDim Preserve p.対象者(last), p.氏名(last), p.カナ氏名(last), p.続柄(last), p.生年月日(last), p.生年月日値(last),
            p.性別(last), p.給付額(last), p.給付額値(last), p.年齢(last), p.給付対象(last), p.個人国籍区分(last), p.加算フラグ(last),
            p.加算対象番号(last), p.個人番号(last), p.扶養主フラグ(last), p.被扶養者フラグ(last), p.課税状況(last),
            p.個人在留資格(last), p.個人住民区分(last), p.H27支給状況(last), p.高齢者向け給付金受給(last), p.遺族障害年金受給(last)
        For k As Integer = first To last
            p.氏名(k) = "" : p.カナ氏名(k) = "" : p.続柄(k) = "" : p.生年月日(k) = "" : p.生年月日値(k) = ""
            p.性別(k) = "" : p.給付額(k) = "" : p.給付額値(k) = "" : p.年齢(k) = "" : p.給付対象(k) = ""
            p.個人国籍区分(k) = "" : p.加算フラグ(k) = "" : p.加算対象番号(k) = "" : p.個人番号(k) = ""
            p.扶養主フラグ(k) = "" : p.被扶養者フラグ(k) = "" : p.課税状況(k) = "" : p.個人在留資格(k) = ""
            p.個人住民区分(k) = "" : p.H27支給状況(k) = ""
        Next
    End Sub

    ''' <summary>
    ''' The reason text from dFubiData (GetPrintData2 loads it): a 組戻し reason (loaded with no state),
    ''' or the 不備 reason of state 5 (state 3 rows carry one too) or the 振込み障害 reason of state 8.
    ''' "" when none matches.
    ''' </summary>
    Private Function 不備理由内容取得(ByVal 状態 As Integer, ByVal 不備理由 As Integer, ByVal 組戻し理由 As Integer) As String
        ' dFubiData is Nothing only if no list was ever loaded; an empty array simply yields ""
        ' from the loop.
        If dFubiData Is Nothing Then Return ""
        ' The first matching entry in array order wins. State 8 looks among the 振込み障害 entries and
        ' any other state among the state-5 entries, so a state-3 row with 出力不備理由 4 gets the text
        ' of 不備 reason 4.
        For Each f As FUBI_DATA In dFubiData
            If f.状態フラグ = 0 AndAlso f.不備理由 = 組戻し理由 Then Return f.不備理由内容
            If f.状態フラグ <> 0 AndAlso f.状態フラグ = If(状態 = 8, 8, 5) AndAlso f.不備理由 = 不備理由 Then Return f.不備理由内容
        Next
        Return ""
    End Function

End Class

' Builds the rows for printing payment decision notices. It first reads municipality attributes
' and the round and period texts from lookup tables into form-level fields. It then composes one
' large SQL query whose columns, joins and filters depend on gSystemMode, the municipality name
' read in the first step, and many checkboxes and option buttons on the form. Finally it walks the
' result and fills dKyuufuData with one KYUUFU_DATA per person. A date and status range search is
' built when pバーコード is empty, and a single-household lookup by barcode otherwise. All three
' queries go through データ抽出 into the shared mobjRecordSet, so each recordset is closed before the
' next query reuses it.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports GrapeCity.Win.WorkBook
Imports ADODB
Imports GrapeCity.Win.BaseGrid
Imports System.Linq

Partial Public Class frm交付決定書印刷
    Inherits frm受付系画面ベース

#Region "データ抽出＆出力関連"
    ''' <summary>
    ''' Returns True only when the main query succeeded and produced at least one row. On every
    ''' failure path ErrorMSG carries the reason. It needs the lookup queries to run first, because
    ''' the municipality name they load steers every later branch, both in the SQL and in the
    ''' per-row mapping.
    ''' </summary>
    Private Function GetPrintDataMeisai() As Boolean
        Dim blnRet As Boolean = False
        Dim iRecordCount As Integer = 0
        Dim strSQL As String = ""
        Dim strZenUser As String = ""
        Dim strサービス種類 As String = ""
        Dim strデータ = ""
        Dim strバーコード As String = ""
        Dim intForCount As Integer
        ' Cleared here and again just before the main query, so the final no-rows check can tell
        ' text written during the main query from an empty value.
        mstrエラー内容 = String.Empty

        Try

            '最終出力
            strSQL = "SELECT"
            ' GetDate() rides along on every row of the attribute view, so the server clock is
            ' read without a separate round trip.
            strSQL &= " GetDate()AS[サーバー日時],キー１"
            strSQL &= ",翻訳１"
            strSQL &= " FROM"
            strSQL &= " v項目名_自治体"

            strSQL &= " ORDER BY キー１"

            ' Lookup queries pass 30 as the third argument to データ抽出, while the main query passes
            ' 30 * 320 = 9600.
            blnRet = データ抽出(strSQL, mobjRecordSet, 30)
            If blnRet Then
                Dim objRecordSet As ADODB.Recordset = mobjRecordSet
                Dim cItemCode As ADODB.Field = objRecordSet.Fields("キー１")
                Dim cItemData As ADODB.Field = objRecordSet.Fields("翻訳１")
                Dim cNowdate As ADODB.Field = mobjRecordSet.Fields("サーバー日時")
                ' Read once, before the loop, from the first row. An empty view leaves the field
                ' at EOF, so the time comes from whatever the recordset exposes before any
                ' MoveNext. A null value becomes DateTime.MinValue.
                dServerNow = If(IsDBNull(cNowdate.Value), DateTime.MinValue, CDate(cNowdate.Value))
                While Not objRecordSet.EOF
                    ' Each row is one attribute keyed by キー１. Keys 1 to 6 fill the matching
                    ' dJititaiData fields, and any other key is skipped. A duplicate key
                    ' overwrites the earlier value, so the last row in キー１ order wins.
                    Select Case cItemCode.Value
                        '自治体属性取得
                        Case 1
                            dJititaiData.市区町村名 = CDB.NullToSpace(cItemData.Value).ToString()
                        Case 2
                            dJititaiData.市区町村長氏名 = CDB.NullToSpace(cItemData.Value).ToString()
                        Case 3
                            dJititaiData.市区町村長役職 = CDB.NullToSpace(cItemData.Value).ToString()
                        Case 4
                            dJititaiData.申請期限日 = CDB.NullToSpace(cItemData.Value).ToString()
                        Case 5
                            dJititaiData.問合せ先 = CDB.NullToSpace(cItemData.Value).ToString()
                        Case 6
                            dJititaiData.問合せ先電話 = CDB.NullToSpace(cItemData.Value).ToString()
                    End Select
                    objRecordSet.MoveNext()
                End While
                ' Closing before the next データ抽出 matters because the same mobjRecordSet variable
                ' receives the next query's result.
                objRecordSet.Close()
                objRecordSet = Nothing
            Else
                ErrorMSG = "自治体情報が取得できませんでした"
                Return blnRet
            End If

            '回数情報
            strSQL = "SELECT"
            ' Reads the round label and two period texts for the current system mode. Mode 0
            ' selects key '1' and mode 1 selects key '2'. Any other mode adds no key filter, so
            ' every type-66 row is read.
            strSQL &= " 翻訳２, 属性１, 属性２"
            strSQL &= " FROM 項目名 "
            strSQL &= " WHERE 項目種別コード = '66'"
            If gSystemMode = 0 Then
                strSQL &= " AND キー１ = '1'"
            ElseIf gSystemMode = 1 Then
                strSQL &= " AND キー１ = '2'"
            End If
            blnRet = データ抽出(strSQL, mobjRecordSet, 30)
            If blnRet Then
                Dim objRecordSet As ADODB.Recordset = mobjRecordSet
                While Not objRecordSet.EOF
                    ' The loop keeps overwriting the three fields, so with several matching rows
                    ' only the last one read survives. With no rows the fields keep their earlier
                    ' values.
                    d回数 = CDB.NullToSpace(objRecordSet.Fields("翻訳２").Value).ToString()
                    d期間1 = CDB.NullToSpace(objRecordSet.Fields("属性１").Value).ToString()
                    d期間2 = CDB.NullToSpace(objRecordSet.Fields("属性２").Value).ToString()
                    objRecordSet.MoveNext()
                End While
                objRecordSet.Close()
                objRecordSet = Nothing
            Else
                ErrorMSG = "回数情報が取得できませんでした"
                Return blnRet
            End If

            ''対象者チェック
            iRecordCount = 1

            ''データ抽出ＳＱＬ設定
            If pバーコード = "" Then
                ' Range-search branch. The SELECT list, FROM clause and WHERE clause are built
                ' into strWhere, which later becomes strSQL. 不交付通知出力 restarts from strWhere so it
                ' can drop conditions appended only to strSQL.
                strSQL = ""
                Dim strWhere As String

                strWhere = ""
                strWhere &= "SELECT "
                ' Columns prefixed a come from the benefit record, b from the transfer record, c
                ' from the bank master and d from the individual record, matching the aliases in
                ' the FROM clause below.
                strWhere &= "a.世帯コード, a.国籍区分, a.代表者番号, a.支給番号, a.給付額計, a.振込み日, a.バーコード, "
                strWhere &= "a.審査日, a.振込み予定日, b.支給方法区分,  b.口座種類コード, "
                strWhere &= "b.口座番号, b.口座名義人カナ, b.金融機関コード, b.支店コード, "
                ' Bank and branch names are selected only when d支給 = 0, the same condition that
                ' adds the bank master join. The row loop reads 銀行名 and 支店名 under d支給 = 0 too.
                If d支給 = 0 Then
                    strWhere &= " c.銀行名, c.支店名, "
                End If
                strWhere &= "d.漢字氏名, d.カナ氏名, d.生年月日, d.続柄コード, d.続柄名, d.個人番号, "
                strWhere &= "d.通称名漢字, d.国籍区分 AS [個人国籍区分], "
                strWhere &= "d.送付先宛名, "
                strWhere &= "d.送付先郵便番号, d.送付先住所１, d.送付先住所２, d.送付先住所コード, "
                strWhere &= "d.異動先郵便番号, d.異動先住所１, d.異動先住所２, d.異動先住所コード, "
                strWhere &= "d.現住所郵便番号, d.現住所１, d.現住所２, d.現住所住所コード, d.消除事由コード, "
                strWhere &= "d.定額給付額区分, d.子育て給付金フラグ, d.定額給付辞退フラグ, d.子育て給付辞退フラグ "

                ' The thirteen 加算項目 columns exist in the result only in mode 0. The row loop reads
                ' them into DBCOL under the same test.
                If gSystemMode = 0 Then
                    strWhere &= ",d.[加算項目０１],d.[加算項目０２],d.[加算項目０３],d.[加算項目０４],"
                    strWhere &= " d.[加算項目０５],d.[加算項目０６],d.[加算項目０７],d.[加算項目０８],"
                    strWhere &= " d.[加算項目０９],d.[加算項目１０],d.[加算項目１１],d.[加算項目１２],"
                    strWhere &= " d.[加算項目１３],d.[臨時給付判定履歴]"
                End If

                ' Reference-date address, main household code and residence class are always
                ' selected. The braralia and ixvezo name logic and the braralia 基準日 rebuild depend
                ' on them.
                strWhere &= ",d.[基準日住所１],d.[基準日住所２],d.本世帯コード,d.[基準日郵便番号] "
                strWhere &= ",d.[住民区分] "
                ' The previous-year barcode column is exposed under the name 簡易書留引受番号, which is
                ' how braralia reads it later.
                strWhere &= ",a.[前年度バーコード] AS [簡易書留引受番号] "
                strWhere &= ",a.[世帯人数] "
                ' The 不支給区分 column is only selected for mode 0 outside ixbetra. The read further
                ' down uses the same test, and the two must stay the same, because asking for a
                ' column that is not in the recordset raises an error and ends the whole run. The
                ' same pairing holds for c.銀行名/支店名 (d支給 = 0), 申請書シーケンス番号, 生計同一, みなし扶養 (calsalin,
                ' mode 0), and the alias, English and 送付先カナ columns of each municipality.
                If gSystemMode = 0 AndAlso dJititaiData.市区町村名 <> "ixbetra" Then
                    strWhere &= "," & RQ物理名 & "ASFN_税非課(d.[被扶養者フラグ],d.[税区分],d.[定額給付額区分]) as 不支給区分 "
                End If

                ' Extra name columns per municipality. The row loop reads 通称名カナ for braralia,
                ' calsalin and ixvezo, and 英字氏名 and 氏名利用区分 for calsalin and ixvezo. Each read
                ' depends on the column being added here. ixbetra and valvirio add nothing.
                Select Case dJititaiData.市区町村名
                    Case "braralia"
                        strWhere &= ",d.通称名カナ"
                    Case "calsalin"
                        strWhere &= ",d.通称名カナ,d.英字氏名,d.氏名利用区分 "
                        If gSystemMode = 0 Then

                            strWhere &= ",申請書シーケンス番号 "
                            '電話そのまま
                            strWhere &= ",d.[除外１] AS [生計同一] "
                            strWhere &= ",(CASE WHEN d.電話番号 = 'みなし' THEN 1 ELSE 0 END) AS [みなし扶養] "

                        ElseIf gSystemMode = 1 Then
                        End If

                        strWhere &= ",d.送付先カナ "
                    Case "ixbetra", "valvirio" '意図的
                    Case "ixvezo"
                        strWhere &= ",d.通称名カナ,d.英字氏名 "
                End Select
                ' Mode 0 orders members by 臨給表示順 and mode 1 by 子育表示順. The row loop reads the same
                ' column into 表示順.
                If gSystemMode = 0 Then
                    strWhere &= ",d.臨給表示順 "
                ElseIf gSystemMode = 1 Then
                    strWhere &= ",d.子育表示順 "
                End If
                ' Everything after this point is the FROM clause and the WHERE conditions.
                strWhere &= " FROM "

                ' Each optional join (braralia's 代表者 join and the chk1_7 不支給 join) adds one "("
                ' here and one ")" after its ON clause. The brackets carry no names, so only the
                ' count has to match. Adding or removing a join means changing both ends.
                If dJititaiData.市区町村名 = "braralia" Then
                    strWhere &= "("
                End If

                If chk1_7.Checked Then
                    strWhere &= "("
                End If

                If chk1_5.Checked Then
                    ' With chk1_5 the transfer table is LEFT joined, so benefit rows with no
                    ' transfer record stay in and their b columns are null. Otherwise those rows
                    ' are dropped.
                    strWhere &= "((" & 受付ＤＢ物理名 & "定額給付情報 a LEFT JOIN " & 受付ＤＢ物理名 & "振込情報 b "
                Else
                    strWhere &= "((" & 受付ＤＢ物理名 & "定額給付情報 a INNER JOIN " & 受付ＤＢ物理名 & "振込情報 b "
                End If

                ' Benefit and transfer records must agree on household, type code and nationality
                ' class.
                strWhere &= " ON a.世帯コード = b.世帯コード AND a.種別コード = b.種別コード AND a.国籍区分 = b.国籍区分) "

                strWhere &= " INNER JOIN "

                strWhere &= " " & 受給者ＤＢ物理名 & "個人情報 d "
                ' Members are matched to the benefit record by barcode, so every individual
                ' sharing the barcode yields its own row.
                strWhere &= " ON a.バーコード = d.バーコード)"

                If dJititaiData.市区町村名 = "braralia" Then
                    strWhere &= "INNER JOIN "
                    ' braralia joins the individual row whose 個人番号 equals 代表者番号 under the alias
                    ' 代表者, so the resident filter below can test the representative's 住民区分 instead
                    ' of the benefit record's nationality class.
                    strWhere &= " " & 受給者ＤＢ物理名 & "個人情報 代表者 "
                    strWhere &= " ON 代表者.バーコード = a.バーコード "
                    strWhere &= " AND 代表者.個人番号 = a.代表者番号"
                    strWhere &= ")"
                End If

                If chk1_7.Checked Then
                    ' The subquery lists each barcode that has at least one member whose
                    ' eligibility flag is outside '1' and '2'. The inner join keeps only
                    ' households that contain such a member.
                    strWhere &= "INNER JOIN (SELECT DISTINCT [バーコード] FROM " & 受給者ＤＢ物理名 & "個人情報 WHERE "
                    If gSystemMode = 0 Then
                        strWhere &= "([定額給付額区分] NOT IN('1','2'))"
                    ElseIf gSystemMode = 1 Then
                        strWhere &= "([子育て給付金フラグ] NOT IN('1','2'))"
                    End If
                    strWhere &= ") AS 不支給 "
                    strWhere &= "ON d.バーコード = 不支給.バーコード)"
                End If

                ' LEFT join, so a row whose bank or branch is missing from the master still
                ' prints, with null names.
                If d支給 = 0 Then
                    strWhere &= " LEFT JOIN "
                    strWhere &= " " & 受付ＤＢ物理名 & "銀行マスタ c "
                    ' The master's code is cast to smallint before comparing with the transfer
                    ' record's code.
                    strWhere &= " ON b.金融機関コード = CAST(c.銀行コード AS smallint)"
                    If dJititaiData.市区町村名 = "braralia" Then
                        ' Only for braralia, code 9900 with a five-digit branch code is remapped
                        ' before matching the master. Characters 2 and 3 are kept, then "8" is
                        ' added if the first digit is 1, otherwise "9". For example, 12345 becomes
                        ' 238 and 24567 becomes 459. Any other branch code is compared as it
                        ' stands.
                        strWhere &= " AND (CASE WHEN b.[金融機関コード] = '9900'"
                        strWhere &= " AND LEN(b.[支店コード]) = 5 THEN SUBSTRING(CONVERT(VARCHAR,b.[支店コード]),2,2) + (CASE WHEN LEFT(b.[支店コード],1) = '1' THEN '8' ELSE '9' END)"
                        strWhere &= " ELSE b.[支店コード] END) = CAST(c.[支店コード] AS int)"
                    Else
                        ' Outside braralia the branch code is compared directly with the master's
                        ' branch code cast to int.
                        strWhere &= " AND b.支店コード = CAST(c.支店コード AS int) "
                    End If
                End If

                ' The system mode doubles as the type code, so mode 0 and mode 1 rows never mix.
                strWhere &= " WHERE (a.種別コード = " & gSystemMode & ")"

                strWhere &= " AND ("

                ' chk2_1 and chk2_2 choose residence classes 0 and 1, joined by OR. strZenUser is
                ' non-empty only when chk2_1 was applied, which is how the second branch knows
                ' whether it needs the OR.
                If chk2_1.Checked Then
                    strZenUser = If(dJititaiData.市区町村名 = "braralia", "代表者.住民区分 = '0'", "a.国籍区分 = 0")
                    strWhere &= strZenUser
                End If

                If chk2_2.Checked Then
                    If strZenUser <> "" Then strWhere &= " OR "
                    strWhere &= If(dJititaiData.市区町村名 = "braralia", "代表者.住民区分 = '1'", "a.国籍区分 = 1")
                End If

                ' With both boxes checked the clause becomes, for example, (a.国籍区分 = 0 OR a.国籍区分 =
                ' 1).
                strWhere &= ")"


                ' Only one date column filters the range. It is the examination date, the planned
                ' or actual transfer date depending on optType1, or the account registration date.
                ' Both ends of d開始日 to d終了日 are inclusive, and null dates are excluded explicitly.
                If optType2_1.Checked = True Then
                    '審査日
                    strWhere &= " AND (a.審査日 >= " & CDB.To日付型(d開始日) & " AND a.審査日 <= " & CDB.To日付型(d終了日) & ")"
                    strWhere &= " AND (a.審査日 Is Not NULL)"
                ElseIf optType2_2.Checked Then
                    '振込日or振込み予定日
                    If optType1_1.Checked Then
                        strWhere &= " AND (a.振込み予定日 >= " & CDB.To日付型(d開始日) & " AND a.振込み予定日 <= " & CDB.To日付型(d終了日) & ")"
                        strWhere &= " AND (a.振込み予定日 Is Not NULL)"
                    ElseIf optType1_2.Checked Then
                        strWhere &= " AND (a.振込み日 >= " & CDB.To日付型(d開始日) & " AND a.振込み日 <= " & CDB.To日付型(d終了日) & ")"
                        strWhere &= " AND (a.振込み日 Is Not NULL)"
                    End If
                ElseIf optType2_3.Checked Then
                    strWhere &= " AND (a.口座情報登録日 >= " & CDB.To日付型(d開始日) & " AND a.口座情報登録日 <= " & CDB.To日付型(d終了日) & ")"
                    strWhere &= " AND (a.口座情報登録日 Is Not NULL)"
                End If

                ' The payment method filter is skipped for non-grant notices and for optType4. d支給
                ' = 0 keeps methods 1 and 2, d支給 = 2 keeps method 3, and any other d支給 adds no
                ' method filter.
                If Not 不交付通知出力 And Not optType4.Checked Then
                    If d支給 = 0 Then
                        strWhere &= " AND b.支給方法区分 IN (1,2)"
                    ElseIf d支給 = 2 Then
                        strWhere &= " AND b.支給方法区分 = 3"
                    End If
                End If


                ' On a first print, households already processed are excluded. Layout 0 tests the
                ' planned transfer date and layouts 1 and 2 test the notice dispatch date. Layout
                ' 3 tests the dispatch date only when chk1_7 is off, and any other layout adds
                ' nothing.
                If dRePrint = False Then

                    '再発行
                    Select Case dレイアウト
                        Case 0 : strWhere &= " AND a.振込み予定日 Is Null"
                        Case 1, 2
                            strWhere &= " AND a.支給通知書発送日 Is Null"
                        Case 3 '一括のみ
                            If Not chk1_7.Checked Then
                                strWhere &= " AND a.支給通知書発送日 Is Null"
                            End If
                    End Select
                End If

                '最大のサイズ　・・・x条件が１の場合
                strWhere &= " AND ("


                ' Chooses which members of a household are listed. Each branch is one
                ' parenthesised condition, and the representative test after the Select is ORed
                ' onto it.
                If gSystemMode = 0 Then
                    Select Case dJititaiData.市区町村名
                        Case "valviria", "ixbetra" '市川市と越谷市はこの条件
                            strWhere &= "(d.[定額給付額区分]IN('1','2') OR d.[続柄名]='世帯主' OR d.[臨時給付判定履歴] LIKE '%1%' OR d.[臨時給付判定履歴] LIKE '%2%')"
                        Case "calsalin"
                            strWhere &= "(d.[定額給付額区分]IN('1','2') OR d.[臨時給付判定履歴] LIKE '%1%' OR d.[臨時給付判定履歴] LIKE '%2%')"
                        Case "braralia"
                            If chk1_7.Checked Then
                                strWhere &= "(d.[定額給付額区分] NOT IN('1','2'))"
                            Else
                                strWhere &= "(d.[定額給付額区分]IN('1','2')"
                                If 不交付通知出力 Then
                                    strWhere &= " OR d.[臨時給付判定履歴] LIKE '%1%' OR d.[臨時給付判定履歴] LIKE '%2%'"
                                End If
                                strWhere &= ")"
                            End If
                        Case Else
                            strWhere &= "(d.[定額給付額区分]IN('1','2')"
                            If 不交付通知出力 Then
                                strWhere &= " OR d.[臨時給付判定履歴] LIKE '%1%' OR d.[臨時給付判定履歴] LIKE '%2%'"
                            End If
                            strWhere &= ")"

                    End Select
                ElseIf gSystemMode = 1 Then
                    ' Mode 1 applies the same shape to the childcare flag and its history column.
                    ' The valviria, ixbetra and calsalin conditions are identical here.
                    Select Case dJititaiData.市区町村名
                        Case "valviria", "ixbetra"
                            strWhere &= "(d.[子育て給付金フラグ]IN('1','2') OR d.[子育て給付判定履歴] LIKE '%1%' OR d.[子育て給付判定履歴] LIKE '%2%')"
                        Case "calsalin"
                            strWhere &= "(d.[子育て給付金フラグ]IN('1','2') OR d.[子育て給付判定履歴] LIKE '%1%' OR d.[子育て給付判定履歴] LIKE '%2%')"
                        Case "braralia"
                            If chk1_7.Checked Then
                                strWhere &= "(d.[子育て給付金フラグ] NOT IN('1','2'))"
                            Else
                                strWhere &= "(d.[子育て給付金フラグ]IN('1','2')"
                                If 不交付通知出力 Then
                                    strWhere &= " OR d.[子育て給付判定履歴] LIKE '%1%' OR d.[子育て給付判定履歴] LIKE '%2%'"
                                End If
                                strWhere &= ")"
                            End If
                        Case Else
                            strWhere &= "(d.[子育て給付金フラグ]IN('1','2')"
                            If 不交付通知出力 Then
                                strWhere &= " OR d.[子育て給付判定履歴] LIKE '%1%' OR d.[子育て給付判定履歴] LIKE '%2%'"
                            End If
                            strWhere &= ")"
                    End Select
                End If

                ' ORed in so the household representative always appears, even when that member
                ' fails the eligibility test.
                strWhere &= " OR (d.[個人番号] = a.[代表者番号])"

                strWhere &= ")"

                ' strSQL takes the shared part here. The status and 給付方法 filters below are
                ' appended only to strSQL, so strWhere still holds the version without them.
                strSQL = strWhere


                '主要部分　検索基準内容
                strデータ = ""
                ' Each checked box contributes status codes with a trailing comma. For example,
                ' chk1_1 and chk1_3 give "6,1,3,", which becomes IN (6,1,3) after the last comma
                ' is cut. chk1_2 adds no code of its own.
                If Me.chk1_1.Checked = True Then
                    strデータ = "6,"
                End If
                If Me.chk1_4.Checked = True Then
                    strデータ = strデータ & "7,"
                End If
                If Me.chk1_2.Checked = True Then '同一世帯重複チェック時は状態フラグ「振込み結果」の確認作業が発生するので
                End If
                If Me.chk1_3.Checked = True Then
                    strデータ = strデータ & "1,3,"
                End If
                If Me.chk1_6.Checked = True Then
                    strデータ = strデータ & "5,"
                End If

                ' With no box contributing a code, no status filter is added at all, so every
                ' status passes.
                If strデータ <> "" Then
                    '状態フラグチェック
                    If Me.chk1_2.Checked = True Then
                        ' chk1_2 also admits status 8 rows whose transfer result is not 1,
                        ' alongside the listed statuses.
                        strSQL = strSQL & " AND (a.状態フラグ IN (" & strデータ.Substring(0, strデータ.Length - 1) & ") OR (a.状態フラグ = 8 AND a.振込み結果 <> 1))"
                    ElseIf Me.chk1_6.Checked = True Then
                        ' When chk1_6 (status 5) is checked without chk1_2, every listed status
                        ' must also have an examination result other than 1.
                        strSQL = strSQL & " AND (a.状態フラグ IN (" & strデータ.Substring(0, strデータ.Length - 1) & ") AND a.審査結果 <> 1)"
                    Else
                        strSQL = strSQL & " AND (a.状態フラグ IN (" & strデータ.Substring(0, strデータ.Length - 1) & "))"
                    End If
                End If

                ' The 給付方法 filter applies only while chk1_8 is shown. Checked keeps method '3'
                ' only, unchecked excludes it.
                If chk1_8.Visible = True Then
                    If chk1_8.Checked = True Then
                        strSQL = strSQL & " AND (a.[給付方法] = '3')"
                    Else
                        strSQL = strSQL & " AND (a.[給付方法] <> '3')"
                    End If
                End If

                If 不交付通知出力 Then

                    ' Non-grant notices restart from strWhere, which discards the status-flag and
                    ' 給付方法 conditions just appended.
                    strSQL = strWhere


                    ' The default excluded status is 5. chk1_7 replaces it with 7, so the list
                    ' always has exactly one entry and the joined string is "5" or "7".
                    Dim 除外状態フラグ As New List(Of Integer)
                    除外状態フラグ.Add(5)
                    If chk1_7.Checked Then 除外状態フラグ.Clear() : 除外状態フラグ.Add(7)
                    Dim 除外状態フラグstr As String = String.Join(",", 除外状態フラグ.Select(Function(x) x.ToString()).ToArray())


                    ' chk1_5 keeps rows with the chosen status, a zero total and examination
                    ' result '0'. Checking both boxes appends both clauses, so status 7, a zero
                    ' total and a positive household size are all required.
                    If chk1_5.Checked Then

                        strSQL = strSQL & " AND (a.状態フラグ IN (" & 除外状態フラグstr & ")) AND (a.給付額計 = 0) AND ("

                        strSQL = strSQL & "(a.審査結果 = '0'))"

                    End If

                    ' chk1_7 keeps rows with the chosen status, a positive household size and
                    ' examination result '0'. If neither box is checked, no status filter applies
                    ' to non-grant notices.
                    If chk1_7.Checked Then
                        strSQL = strSQL & " AND (a.状態フラグ IN (" & 除外状態フラグstr & ")) AND (a.世帯人数 > 0) AND ("
                        strSQL = strSQL & "(a.審査結果 = '0'))"
                    End If

                End If

                ' Only calsalin and braralia drop withdrawn members. Other municipalities keep
                ' them, and the row loop still records the flag in 辞退フラグ.
                Dim 辞退フラグチェック As Boolean = False
                Select Case dJititaiData.市区町村名
                    Case "calsalin", "braralia"
                        辞退フラグチェック = True
                End Select

                ' A null, empty or "0" withdrawal flag counts as not withdrawn. Any other value
                ' removes the member. This applies only for calsalin and braralia.
                If 辞退フラグチェック Then
                    If gSystemMode = 0 Then
                        strSQL &= " AND (ISNULL(d.[定額給付辞退フラグ],'') = '' OR ISNULL(d.[定額給付辞退フラグ],'') = '0') "
                    ElseIf gSystemMode = 1 Then
                        strSQL &= " AND (ISNULL(d.[子育て給付辞退フラグ],'') = '' OR ISNULL(d.[子育て給付辞退フラグ],'') = '0') "
                    End If
                End If

                ' Ordering by payment number, then household and display order, keeps each
                ' household's members together and in display order for the printer.
                strSQL &= " ORDER BY a.[支給番号], "

                If gSystemMode = 0 Then
                    strSQL &= "d.[世帯コード],d.[臨給表示順],d.[生年月日],d.[個人番号] "
                ElseIf gSystemMode = 1 Then
                    strSQL &= "d.[世帯コード],d.[子育表示順],d.[生年月日],d.[個人番号] "
                End If


            Else '==============================================================
                '高齢者対応・・・
                Dim strWhere As String
                ' Single-barcode branch. It has a fixed join shape with no chk1_5, chk1_7,
                ' braralia or status-checkbox variants, and a WHERE clause built directly in
                ' strSQL.
                strWhere = ""
                strWhere &= "SELECT "
                strWhere &= "a.世帯コード, a.国籍区分, a.代表者番号, a.支給番号, a.給付額計, a.振込み日, a.バーコード, "
                strWhere &= "a.審査日, a.振込み予定日, b.支給方法区分,  b.口座種類コード, "
                strWhere &= "b.口座番号, b.口座名義人カナ, b.金融機関コード, b.支店コード, "
                If d支給 = 0 Then
                    strWhere &= " c.銀行名, c.支店名, "
                End If
                strWhere &= "d.漢字氏名, d.カナ氏名, d.生年月日, d.続柄コード, d.続柄名, d.個人番号, "
                strWhere &= "d.通称名漢字, d.国籍区分 AS [個人国籍区分], "
                strWhere &= "d.送付先宛名, "
                strWhere &= "d.送付先郵便番号, d.送付先住所１, d.送付先住所２, d.送付先住所コード, "
                strWhere &= "d.異動先郵便番号, d.異動先住所１, d.異動先住所２, d.異動先住所コード, "
                strWhere &= "d.現住所郵便番号, d.現住所１, d.現住所２, d.現住所住所コード, d.消除事由コード, "
                strWhere &= "d.定額給付額区分, d.子育て給付金フラグ, d.定額給付辞退フラグ, d.子育て給付辞退フラグ "

                If gSystemMode = 0 Then
                    strWhere &= ",d.[加算項目０１],d.[加算項目０２],d.[加算項目０３],d.[加算項目０４],"
                    strWhere &= " d.[加算項目０５],d.[加算項目０６],d.[加算項目０７],d.[加算項目０８],"
                    strWhere &= " d.[加算項目０９],d.[加算項目１０],d.[加算項目１１],d.[加算項目１２],"
                    strWhere &= " d.[加算項目１３],d.[臨時給付判定履歴]"
                End If

                strWhere &= ",d.[基準日住所１],d.[基準日住所２],d.本世帯コード,d.[基準日郵便番号] "
                strWhere &= ",d.[住民区分] "
                strWhere &= ",a.[前年度バーコード] AS [簡易書留引受番号] "
                strWhere &= ",a.[世帯人数] "
                If gSystemMode = 0 AndAlso dJititaiData.市区町村名 <> "ixbetra" Then
                    strWhere &= "," & RQ物理名 & "ASFN_税非課(d.[被扶養者フラグ],d.[税区分],d.[定額給付額区分]) as 不支給区分 "
                End If

                Select Case dJititaiData.市区町村名
                    Case "braralia"
                        strWhere &= ",d.通称名カナ"
                    Case "calsalin"
                        strWhere &= ",d.通称名カナ,d.英字氏名,d.氏名利用区分 "
                        If gSystemMode = 0 Then

                            strWhere &= ",申請書シーケンス番号 "
                            '電話そのまま
                            strWhere &= ",d.[除外１] AS [生計同一] "
                            strWhere &= ",(CASE WHEN d.電話番号 = 'みなし' THEN 1 ELSE 0 END) AS [みなし扶養] "

                        End If
                        strWhere &= ",d.送付先カナ "
                    Case "valvirio" '意図的
                    Case "ixvezo"
                        strWhere &= ",d.通称名カナ,d.英字氏名 "
                End Select
                If gSystemMode = 0 Then
                    strWhere &= ",d.臨給表示順 "
                ElseIf gSystemMode = 1 Then
                    strWhere &= ",d.子育表示順 "
                End If
                strWhere &= " FROM "

                ' Always inner joins, so a household without a transfer record returns nothing in
                ' this branch.
                strWhere &= "((" & 受付ＤＢ物理名 & "定額給付情報 a INNER JOIN " & 受付ＤＢ物理名 & "振込情報 b "

                strWhere &= " ON a.世帯コード = b.世帯コード AND a.種別コード = b.種別コード AND a.国籍区分 = b.国籍区分) "

                strWhere &= " INNER JOIN "

                strWhere &= " " & 受給者ＤＢ物理名 & "個人情報 d"
                ' This branch matches members by household code, where the range branch matches by
                ' barcode.
                strWhere &= " ON a.世帯コード = d.世帯コード)"

                ' No braralia branch-code remapping here. Bank and branch codes are compared
                ' directly.
                If d支給 = 0 Then
                    strWhere &= " LEFT JOIN "
                    strWhere &= " " & 受付ＤＢ物理名 & "銀行マスタ c "
                    strWhere &= " ON b.金融機関コード = CAST(c.銀行コード AS smallint) AND b.支店コード = CAST(c.支店コード AS int) "
                End If

                strSQL = strWhere

                ' The barcode is inlined with each single quote doubled, so a quote in pバーコード
                ' stays inside the string literal. Only households with status 5 to 9 and
                ' examination result 0 qualify.
                strSQL &= " WHERE ("
                '種別コード
                strSQL &= " (a.種別コード = " & gSystemMode & ") "
                '世帯コード
                strSQL &= " AND (a.バーコード ='" & pバーコード.Replace("'", "''") & "')"
                '状態フラグ審査完了
                strSQL &= " AND (a.状態フラグ >= 5 AND a.状態フラグ <= 9  AND a.審査結果 = 0)"

                ' With chk1_7 only members outside eligibility flags '1' and '2' are listed, plus
                ' the representative.
                If chk1_7.Checked Then
                    strSQL &= " AND ("
                    If gSystemMode = 0 Then
                        strSQL &= "(d.[定額給付額区分] NOT IN ('1','2'))"
                    ElseIf gSystemMode = 1 Then
                        strSQL &= "(d.[子育て給付金フラグ] NOT IN ('1','2'))"
                    End If
                    strSQL &= " OR (d.[個人番号] = a.[代表者番号]))"
                End If

                ' Closes the parenthesis opened after WHERE, which wraps every condition in this
                ' branch.
                strSQL &= ")"

                ' Same ordering as the range branch, so the printing code sees one row layout from
                ' either branch.
                strSQL &= " ORDER BY a.[支給番号], "

                If gSystemMode = 0 Then
                    strSQL &= "d.[世帯コード],d.[臨給表示順],d.[生年月日],d.[個人番号] "
                ElseIf gSystemMode = 1 Then
                    strSQL &= "d.[世帯コード],d.[子育表示順],d.[生年月日],d.[個人番号] "
                End If

            End If

            ' -1 means no row read yet. The counter is incremented before each row is handled, so
            ' the first row gets index 0.
            intForCount = -1

            ' Cleared before the query, so a failed or empty run leaves an empty list instead of
            ' rows from an earlier call.
            dKyuufuData.Clear()

            ' DoEvents lets the label repaint before the potentially long query blocks the UI
            ' thread.
            job_msg.Text = "出力データ取得開始..."
            Application.DoEvents()

            mstrエラー内容 = ""

            ' The main query gets a timeout argument 320 times larger than the lookup queries.
            blnRet = データ抽出(strSQL, mobjRecordSet, 30 * 320)
            iRecordCount = 2


            ' Holds the thirteen 加算項目 values as strings, indexes 0 to 12. It is filled only in
            ' mode 0, so in mode 1 every element stays Nothing, Val gives 0, and no marker is
            ' added.
            Dim DBCOL(12) As String
            If blnRet Then

                Dim objRecordSet As ADODB.Recordset = mobjRecordSet
                ' The Fields collection is cached once and indexed by name for each row. Reading a
                ' name the SELECT did not include raises an error, which the Catch block reports.
                Dim cFields As ADODB.Fields = mobjRecordSet.Fields

                While Not objRecordSet.EOF

                    Dim intCheckFieldNo As Integer

                    intForCount += 1
                    'データセット
                    Dim dtKyuufuData As New KYUUFU_DATA()

                    ' GetDBString supplies "0" for a null value, which the marker loop then treats
                    ' as not applicable.
                    If gSystemMode = 0 Then
                        DBCOL(0) = gobjDBRelate.GetDBString(cFields("加算項目０１").Value, "0")
                        DBCOL(1) = gobjDBRelate.GetDBString(cFields("加算項目０２").Value, "0")
                        DBCOL(2) = gobjDBRelate.GetDBString(cFields("加算項目０３").Value, "0")
                        DBCOL(3) = gobjDBRelate.GetDBString(cFields("加算項目０４").Value, "0")
                        DBCOL(4) = gobjDBRelate.GetDBString(cFields("加算項目０５").Value, "0")
                        DBCOL(5) = gobjDBRelate.GetDBString(cFields("加算項目０６").Value, "0")
                        DBCOL(6) = gobjDBRelate.GetDBString(cFields("加算項目０７").Value, "0")
                        DBCOL(7) = gobjDBRelate.GetDBString(cFields("加算項目０８").Value, "0")
                        DBCOL(8) = gobjDBRelate.GetDBString(cFields("加算項目０９").Value, "0")
                        DBCOL(9) = gobjDBRelate.GetDBString(cFields("加算項目１０").Value, "0")
                        DBCOL(10) = gobjDBRelate.GetDBString(cFields("加算項目１１").Value, "0")
                        DBCOL(11) = gobjDBRelate.GetDBString(cFields("加算項目１２").Value, "0")
                        DBCOL(12) = gobjDBRelate.GetDBString(cFields("加算項目１３").Value, "0")
                    End If

                    ' Kept outside the row object, so the Catch block can name the barcode of the
                    ' row being read when an error occurs.
                    strバーコード = CDB.NullToSpace(objRecordSet.Fields("バーコード").Value).ToString()
                    dtKyuufuData.バーコード = CDB.NullToSpace(objRecordSet.Fields("バーコード").Value).ToString()
                    dtKyuufuData.国籍区分 = Val(CDB.NullToSpace(objRecordSet.Fields("国籍区分").Value).ToString())
                    ' Null numeric columns become 0. Date columns are converted only when
                    ' non-null, and otherwise keep the value New KYUUFU_DATA() gave them.
                    dtKyuufuData.世帯コード = If(IsDBNull(cFields("世帯コード").Value), 0, cFields("世帯コード").Value)
                    dtKyuufuData.代表者番号 = If(IsDBNull(cFields("代表者番号").Value), 0, cFields("代表者番号").Value)
                    dtKyuufuData.支給番号 = If(IsDBNull(cFields("支給番号").Value), 0, cFields("支給番号").Value)
                    dtKyuufuData.給付額計 = If(IsDBNull(cFields("給付額計").Value), 0, cFields("給付額計").Value)
                    If Not IsDBNull(cFields("振込み日").Value) Then
                        dtKyuufuData.振込み日 = C日付.和暦変換(cFields("振込み日").Value, "gy年M月d日")
                    End If
                    If Not IsDBNull(cFields("振込み予定日").Value) Then
                        dtKyuufuData.振込予定日 = C日付.和暦変換(cFields("振込み予定日").Value, "gy年M月d日")
                    End If
                    If Not IsDBNull(cFields("審査日").Value) Then
                        dtKyuufuData.審査日 = C日付.和暦変換(cFields("審査日").Value, "gy年M月d日")
                    End If

                    ' Val of the text makes a missing method 0, which is then stored as the string
                    ' "0".
                    dtKyuufuData.支給方法区分 = Val(CDB.NullToSpace(objRecordSet.Fields("支給方法区分").Value)).ToString()
                    ' Account details are copied only for bank-transfer runs and never for
                    ' non-grant notices. The 銀行名 and 支店名 reads depend on the d支給 = 0 test that
                    ' selected those columns.
                    If d支給 = 0 And Not 不交付通知出力 Then
                        dtKyuufuData.金融機関名 = CDB.NullToSpace(objRecordSet.Fields("銀行名").Value).ToString()
                        dtKyuufuData.支店名 = CDB.NullToSpace(objRecordSet.Fields("支店名").Value).ToString()
                        dtKyuufuData.金融機関コード = CDB.NullToSpace(objRecordSet.Fields("金融機関コード").Value).ToString()
                        dtKyuufuData.支店コード = CDB.NullToSpace(objRecordSet.Fields("支店コード").Value).ToString()
                        dtKyuufuData.口座番号 = CDB.NullToSpace(objRecordSet.Fields("口座番号").Value).ToString()
                        dtKyuufuData.口座名義人カナ = CDB.NullToSpace(objRecordSet.Fields("口座名義人カナ").Value).ToString()
                        ' A blank account holder becomes a full-width space, which matches the
                        ' placeholder the else branch uses for every account field.
                        If dtKyuufuData.口座名義人カナ.Trim() = "" Then
                            dtKyuufuData.口座名義人カナ = "　"
                        End If

                        ' For calsalin only the listed institution codes keep their bank name, and
                        ' any other code is masked with full-width asterisks. The name set above
                        ' is overwritten in both cases.
                        Select Case dJititaiData.市区町村名
                            Case "calsalin"
                                Dim str金融機関コード As String = ""
                                str金融機関コード = gobjDBRelate.GetDBString(cFields("金融機関コード").Value)
                                '法定外金融機関
                                Select Case str金融機関コード
                                    Case "134", "1", "5", "9", "10", "135", "137", "288", "289", "294", "522", "526", "1260", "1262", "1320", "2306", "2963", "4959", "4975", "9900", "397", "33", "35", "36", "38", "39", "41", "34", "40"
                                        dtKyuufuData.金融機関名 = CDB.NullToSpace(objRecordSet.Fields("銀行名").Value).ToString()
                                    Case Else
                                        dtKyuufuData.金融機関名 = "＊＊＊＊＊＊"
                                End Select
                        End Select
                    Else
                        ' Every account field gets a full-width space, so the printing code always
                        ' gets a non-empty string.
                        dtKyuufuData.金融機関名 = "　"
                        dtKyuufuData.支店名 = "　"
                        dtKyuufuData.金融機関コード = "　"
                        dtKyuufuData.支店コード = "　"
                        dtKyuufuData.口座番号 = "　"
                        dtKyuufuData.口座名義人カナ = "　"
                    End If

                    ' Like the method, a missing account type becomes "0".
                    dtKyuufuData.口座種類コード = Val(CDB.NullToSpace(objRecordSet.Fields("口座種類コード").Value)).ToString()

                    ' Address precedence is 送付先, then 異動先, then 現住所. A later source is used only
                    ' while 住所１ is still empty. Only the 送付先 path sets 送付先あり. Outside braralia,
                    ' 送付先 and 異動先 set 市内外 to 1 and 現住所 sets it to 0. braralia decides by the
                    ' postal prefix instead.
                    If CDB.NullToSpace(objRecordSet.Fields("送付先住所１").Value).ToString().Trim() <> "" Then
                        ' A null postal code formats as "0000000", and a numeric code such as
                        ' 2851234 keeps its seven digits. The fixed width lets Substring(0, 3) and
                        ' Substring(0, 5) below read the prefix.
                        dtKyuufuData.郵便番号 = Format(If(IsDBNull(cFields("送付先郵便番号").Value), 0, Val(cFields("送付先郵便番号").Value)), "0000000")
                        dtKyuufuData.住所コード = CDB.NullToSpace(cFields("送付先住所コード").Value).ToString()
                        dtKyuufuData.送付先あり = True
                        dtKyuufuData.住所１ = CDB.NullToSpace(objRecordSet.Fields("送付先住所１").Value).ToString()
                        If dJititaiData.市区町村名 = "braralia" Then
                            ' For braralia, a postal code starting 285 counts as inside the
                            ' municipality (市内外 = 0) and any other code as outside.
                            If dtKyuufuData.郵便番号.Substring(0, 3) = "285" Then
                                dtKyuufuData.市内外 = 0
                            Else
                                dtKyuufuData.市内外 = 1
                            End If
                        Else
                            dtKyuufuData.市内外 = 1
                        End If
                        dtKyuufuData.住所２ = CDB.NullToSpace(objRecordSet.Fields("送付先住所２").Value).ToString()

                    End If
                    If CDB.NullToSpace(objRecordSet.Fields("異動先住所１").Value).ToString().Trim() <> "" Then
                        If String.IsNullOrEmpty(dtKyuufuData.住所１) Then
                            ' The 異動先 address is taken only when no 送付先 address was set. It then
                            ' replaces the postal code, both address lines and the address code.
                            dtKyuufuData.郵便番号 = Format(If(IsDBNull(cFields("異動先郵便番号").Value), 0, Val(cFields("異動先郵便番号").Value)), "0000000")
                            dtKyuufuData.住所１ = CDB.NullToSpace(objRecordSet.Fields("異動先住所１").Value).ToString()
                            dtKyuufuData.住所２ = CDB.NullToSpace(objRecordSet.Fields("異動先住所２").Value).ToString()
                            dtKyuufuData.住所コード = CDB.NullToSpace(cFields("異動先住所コード").Value).ToString()
                            If dJititaiData.市区町村名 = "braralia" Then
                                If dtKyuufuData.郵便番号.Substring(0, 3) = "285" Then
                                    dtKyuufuData.市内外 = 0
                                Else
                                    dtKyuufuData.市内外 = 1
                                End If
                            Else
                                dtKyuufuData.市内外 = 1
                            End If
                        End If

                    Else
                        ' The 現住所 fallback runs only when 異動先住所１ is blank. If 送付先 was set and 異動先
                        ' is blank, this check keeps the 送付先 values.
                        If String.IsNullOrEmpty(dtKyuufuData.住所１) Then
                            dtKyuufuData.郵便番号 = Format(If(IsDBNull(cFields("現住所郵便番号").Value), 0, Val(cFields("現住所郵便番号").Value)), "0000000")
                            dtKyuufuData.住所１ = CDB.NullToSpace(objRecordSet.Fields("現住所１").Value).ToString()
                            dtKyuufuData.住所２ = CDB.NullToSpace(objRecordSet.Fields("現住所２").Value).ToString()
                            dtKyuufuData.住所コード = CDB.NullToSpace(objRecordSet.Fields("現住所住所コード").Value).ToString()
                            If dJititaiData.市区町村名 = "braralia" Then
                                If dtKyuufuData.郵便番号.Substring(0, 3) = "285" Then
                                    dtKyuufuData.市内外 = 0
                                Else
                                    dtKyuufuData.市内外 = 1
                                End If
                            Else
                                ' Outside braralia the current address is the only source that
                                ' counts as inside the municipality.
                                dtKyuufuData.市内外 = 0
                            End If
                        End If
                    End If

                    ' For braralia, codes starting 28509 keep the address as stored. 市内外 = 0 in
                    ' all other cases means append市区町村 is applied.
                    If dtKyuufuData.市内外 = 0 Then

                        Select Case dJititaiData.市区町村名
                            Case "braralia"
                                ' The five-character prefix is read from the formatted postal
                                ' code. For example, 2851234 is prefixed and 2850912 is left as
                                ' stored.
                                If dtKyuufuData.郵便番号.Substring(0, 5) <> "28509" Then
                                    dtKyuufuData.住所１ = append市区町村(dtKyuufuData.住所１)
                                End If
                            Case Else
                                dtKyuufuData.住所１ = append市区町村(dtKyuufuData.住所１)
                        End Select

                    End If

                    ' The current and reference-date first lines are always passed through
                    ' append市区町村, independent of 市内外.
                    dtKyuufuData.現住所1 = append市区町村(CDB.NullToSpace(cFields("現住所１").Value).ToString())
                    dtKyuufuData.現住所2 = CDB.NullToSpace(cFields("現住所２").Value).ToString()

                    ' Formatted the same way as the mailing postal code, so a null becomes
                    ' "0000000" and fails the 285 test below.
                    dtKyuufuData.基準日郵便番号 = Format(If(IsDBNull(cFields("基準日郵便番号").Value), 0, Val(cFields("基準日郵便番号").Value)), "0000000")
                    dtKyuufuData.基準日住所１ = append市区町村(CDB.NullToSpace(cFields("基準日住所１").Value).ToString())
                    dtKyuufuData.基準日住所２ = CDB.NullToSpace(cFields("基準日住所２").Value).ToString()
                    ' For braralia the 基準日 address is rebuilt from the raw value. The municipality
                    ' prefix is added only for codes starting 285 that do not start 28509. For
                    ' example, 2851234 gets the prefix, while 2850912 and 1000001 stay as stored.
                    ' Other municipalities keep the prefixed value set above.
                    Select Case dJititaiData.市区町村名
                        Case "braralia"
                            If dtKyuufuData.基準日郵便番号.Substring(0, 3) = "285" Then
                                If dtKyuufuData.基準日郵便番号.Substring(0, 5) = "28509" Then
                                    dtKyuufuData.基準日住所１ = CDB.NullToSpace(cFields("基準日住所１").Value).ToString()
                                Else
                                    dtKyuufuData.基準日住所１ = append市区町村(CDB.NullToSpace(cFields("基準日住所１").Value).ToString())
                                End If
                            Else
                                dtKyuufuData.基準日住所１ = CDB.NullToSpace(cFields("基準日住所１").Value).ToString()
                            End If

                            ' 住民区分 uses NullToZero, so a missing class becomes "0".
                            dtKyuufuData.本世帯コード = CDB.NullToSpace(cFields("本世帯コード").Value).ToString()
                            dtKyuufuData.住民区分 = CDB.NullToZero(cFields("住民区分").Value).ToString()
                            ' Only braralia and calsalin fill 本世帯コード and 世帯人数. For other
                            ' municipalities they keep what New KYUUFU_DATA() gave them.
                            dtKyuufuData.世帯人数 = CDB.NullToZero(cFields("世帯人数").Value)
                        Case "calsalin"
                            dtKyuufuData.本世帯コード = CDB.NullToSpace(cFields("本世帯コード").Value).ToString()

                            ' calsalin stores 世帯人数 through NullToSpace and ToString, while
                            ' braralia uses NullToZero.
                            dtKyuufuData.世帯人数 = CDB.NullToSpace(cFields("世帯人数").Value).ToString()

                    End Select

                    ' A null individual number becomes 0.
                    dtKyuufuData.個人番号 = gobjDBRelate.GetDBLong(cFields("個人番号").Value, 0)
                    ' With an empty kanji name the kana name becomes the display name and the kana
                    ' field is left empty, so the name still prints.
                    If CDB.NullToSpace(cFields("漢字氏名").Value).ToString() <> "" Then
                        dtKyuufuData.氏名 = CDB.NullToSpace(cFields("漢字氏名").Value).ToString()
                        dtKyuufuData.氏名カナ = CDB.NullToSpace(cFields("カナ氏名").Value).ToString()
                    Else
                        dtKyuufuData.氏名 = CDB.NullToSpace(cFields("カナ氏名").Value).ToString()
                        dtKyuufuData.氏名カナ = ""
                    End If


                    '国籍別表示・・・
                    Select Case dJititaiData.市区町村名
                        Case "valviria", "teltevex"
                            ' For valviria and teltevex a nationality class of 1 with a non-empty
                            ' alias replaces the name only. The kana set above is kept.
                            If Val(CDB.NullToSpace(cFields("国籍区分").Value).ToString()) = 1 Then '通称名漢字のみ
                                If CDB.NullToSpace(cFields("通称名漢字").Value).ToString() <> "" Then
                                    dtKyuufuData.氏名 = CDB.NullToSpace(cFields("通称名漢字").Value).ToString()
                                End If
                            End If
                        Case "braralia"
                            ' For braralia, if either alias field is non-empty both are copied, so
                            ' an alias with only kana leaves an empty kanji name.
                            If CDB.NullToSpace(cFields("通称名漢字").Value).ToString() <> "" Or CDB.NullToSpace(cFields("通称名カナ").Value).ToString() <> "" Then
                                dtKyuufuData.氏名 = CDB.NullToSpace(cFields("通称名漢字").Value).ToString()
                                dtKyuufuData.氏名カナ = CDB.NullToSpace(cFields("通称名カナ").Value).ToString()
                            End If
                        Case "calsalin"
                            ' For calsalin a send-to name or kana takes priority. Otherwise 氏名利用区分
                            ' 2 uses the English name and 3 uses the alias. Any other value keeps
                            ' the default above.
                            If (CDB.NullToSpace(objRecordSet.Fields("送付先宛名").Value).Trim() <> "" Or CDB.NullToSpace(objRecordSet.Fields("送付先カナ").Value).Trim() <> "") Then
                                dtKyuufuData.氏名 = CDB.NullToSpace(cFields("送付先宛名").Value).ToString()
                                dtKyuufuData.氏名カナ = CDB.NullToSpace(cFields("送付先カナ").Value).ToString()
                            Else
                                Select Case CDB.NullToSpace(cFields("氏名利用区分").Value).ToString()
                                    Case "2"
                                        dtKyuufuData.氏名 = CDB.NullToSpace(cFields("英字氏名").Value).ToString()
                                        dtKyuufuData.氏名カナ = CDB.NullToSpace(cFields("カナ氏名").Value).ToString()
                                    Case "3"
                                        dtKyuufuData.氏名 = CDB.NullToSpace(cFields("通称名漢字").Value).ToString()
                                        dtKyuufuData.氏名カナ = CDB.NullToSpace(cFields("通称名カナ").Value).ToString()
                                End Select
                            End If
                        Case "ixvezo"
                            ' For ixvezo, 住民区分 "0" always uses the registered names, even when
                            ' the kanji name is empty. Any other value uses the alias, or the
                            ' English name with no kana if there is no alias.
                            Select Case CDB.NullToSpace(objRecordSet.Fields("住民区分").Value).ToString()
                                Case "0"
                                    dtKyuufuData.氏名 = CDB.NullToSpace(objRecordSet.Fields("漢字氏名").Value).ToString()
                                    dtKyuufuData.氏名カナ = CDB.NullToSpace(objRecordSet.Fields("カナ氏名").Value).ToString()
                                Case Else
                                    ' The ixvezo alias test looks only at the kanji alias, so an
                                    ' alias with only kana falls through to the English name.
                                    If CDB.NullToSpace(cFields("通称名漢字").Value) <> "" Then
                                        dtKyuufuData.氏名 = CDB.NullToSpace(cFields("通称名漢字").Value).ToString()
                                        dtKyuufuData.氏名カナ = CDB.NullToSpace(cFields("通称名カナ").Value).ToString()
                                    Else
                                        dtKyuufuData.氏名 = CDB.NullToSpace(cFields("英字氏名").Value).ToString()
                                        dtKyuufuData.氏名カナ = ""
                                    End If
                            End Select
                    End Select

                    '仮対応・・・多数外字で置き換えているため逆に表示・・・
                    If CDB.NullToSpace(objRecordSet.Fields("送付先宛名").Value).Trim() <> "" Then
                        ' A non-blank send-to name always wins for the envelope, whatever the
                        ' municipality.
                        dtKyuufuData.送付先氏名 = gobjDBRelate.GetDBString(cFields("送付先宛名").Value)
                    Else
                        ' Otherwise the envelope name starts from the display name worked out
                        ' above. The cases below may replace it, without the send-to kana check
                        ' that calsalin used for 氏名.
                        dtKyuufuData.送付先氏名 = dtKyuufuData.氏名

                        ' These rules repeat the display-name choices but set only the envelope
                        ' name. For calsalin, 氏名利用区分 3 copies the kanji alias even when it is
                        ' empty.
                        Select Case dJititaiData.市区町村名
                            Case "braralia"
                                If CDB.NullToSpace(cFields("通称名漢字").Value).ToString() <> "" Then
                                    dtKyuufuData.送付先氏名 = CDB.NullToSpace(cFields("通称名漢字").Value).ToString()
                                End If
                            Case "calsalin"
                                Select Case CDB.NullToSpace(cFields("氏名利用区分").Value).ToString()
                                    Case "2"
                                        dtKyuufuData.送付先氏名 = CDB.NullToSpace(cFields("英字氏名").Value).ToString()
                                    Case "3"
                                        dtKyuufuData.送付先氏名 = CDB.NullToSpace(cFields("通称名漢字").Value).ToString()
                                End Select
                            Case "ixvezo"
                                Select Case CDB.NullToSpace(objRecordSet.Fields("住民区分").Value).ToString()
                                    Case "0"
                                        dtKyuufuData.送付先氏名 = CDB.NullToSpace(cFields("漢字氏名").Value).ToString()
                                    Case Else
                                        If CDB.NullToSpace(cFields("通称名漢字").Value) <> "" Then
                                            dtKyuufuData.送付先氏名 = CDB.NullToSpace(cFields("通称名漢字").Value).ToString()
                                        Else
                                            dtKyuufuData.送付先氏名 = CDB.NullToSpace(cFields("英字氏名").Value).ToString()
                                        End If
                                End Select
                        End Select
                    End If

                    Select Case dJititaiData.市区町村名
                        Case "calsalin"
                            ' For calsalin, character U+E929 is removed from both names. The null
                            ' check lets Replace run when 送付先氏名 was never given a string.
                            dtKyuufuData.氏名 = dtKyuufuData.氏名.Replace(ChrW(&HE929), "")
                            If dtKyuufuData.送付先氏名 Is Nothing Then dtKyuufuData.送付先氏名 = ""
                            dtKyuufuData.送付先氏名 = dtKyuufuData.送付先氏名.Replace(ChrW(&HE929), "")
                    End Select

                    ' Both a formatted Japanese-era date and a yyyy/MM/dd date are kept for the
                    ' same birth date.
                    dtKyuufuData.生年月日 = C日付.和暦変換(cFields("生年月日").Value, "gy年M月d日")
                    dtKyuufuData.生年月日値 = C日付.西暦変換(cFields("生年月日").Value, "yyyy/MM/dd")

                    dtKyuufuData.続柄コード = CDB.NullToSpace(cFields("続柄コード").Value).ToString()
                    dtKyuufuData.続柄名 = CDB.NullToSpace(cFields("続柄名").Value).ToString()
                    If gSystemMode = 0 Then
                        ' Mode 0 stores the flag column as read, with null as 0. Mode 1 parses the
                        ' childcare flag through Val.
                        dtKyuufuData.給付額区分 = If(IsDBNull(cFields("定額給付額区分").Value), 0, cFields("定額給付額区分").Value)
                        dtKyuufuData.辞退フラグ = Val(CDB.NullToSpace(cFields("定額給付辞退フラグ").Value).ToString())
                        ' 不支給区分 is read under the same condition that selected it, mode 0 and not
                        ' ixbetra.
                        If dJititaiData.市区町村名 <> "ixbetra" Then
                            dtKyuufuData.不支給区分 = CDB.NullToSpace(cFields("不支給区分").Value).ToString()
                        End If
                        ' Val turns a missing or non-numeric display order into 0.
                        dtKyuufuData.表示順 = Val(CDB.NullToSpace(cFields("臨給表示順").Value).ToString())

                    ElseIf gSystemMode = 1 Then
                        dtKyuufuData.給付額区分 = Val(CDB.NullToSpace(cFields("子育て給付金フラグ").Value).ToString())
                        dtKyuufuData.辞退フラグ = Val(CDB.NullToSpace(cFields("子育て給付辞退フラグ").Value).ToString())
                        dtKyuufuData.表示順 = Val(CDB.NullToSpace(cFields("子育表示順").Value).ToString())
                    End If
                    ' Val makes the removal reason code numeric, so a missing code becomes 0.
                    dtKyuufuData.消除フラグ = Val(CDB.NullToSpace(cFields("消除事由コード").Value).ToString())
                    ' 申請書シーケンス番号 exists in the result only for calsalin in mode 0, the same
                    ' condition that selected it.
                    If dJititaiData.市区町村名 = "calsalin" And gSystemMode = 0 Then
                        dtKyuufuData.申請加算情報 = CDB.NullToSpace(cFields("申請書シーケンス番号").Value).ToString()
                    End If

                    '加算対象者のXXをセットする・・・
                    dtKyuufuData.加算対象番号 = ""
                    ' Builds the text of marker numbers in field order, one marker per 加算項目 above
                    ' 0. Fields 0 to 2 all map to 1, and field 9 gives 8 when its value is "1" and
                    ' 9 for any other positive value. For example, fields 0, 1 and 9 with value 2
                    ' give " 1 1 9".
                    For intCheckFieldNo = 0 To DBCOL.GetUpperBound(0)
                        ' Val treats a non-numeric value as 0, so such a field adds no marker.
                        If Val(DBCOL(intCheckFieldNo)) > 0 Then
                            If dJititaiData.市区町村名 = "valvirio" Then
                                Select Case intCheckFieldNo
                                    Case 0, 1, 2
                                        dtKyuufuData.加算対象番号 &= "①"
                                    Case 3
                                        dtKyuufuData.加算対象番号 &= "②"
                                    Case 4
                                        dtKyuufuData.加算対象番号 &= "③"
                                    Case 5
                                        dtKyuufuData.加算対象番号 &= "④"
                                    Case 6
                                        dtKyuufuData.加算対象番号 &= "⑤"
                                    Case 7
                                        dtKyuufuData.加算対象番号 &= "⑥"
                                    Case 8
                                        dtKyuufuData.加算対象番号 &= "⑦"
                                    Case 9
                                        ' valvirio uses circled numerals in the same mapping, so
                                        ' the same example gives "①①⑨".
                                        If DBCOL(intCheckFieldNo) = "1" Then
                                            dtKyuufuData.加算対象番号 &= "⑧"
                                        Else
                                            dtKyuufuData.加算対象番号 &= "⑨"
                                        End If
                                    Case 10
                                        dtKyuufuData.加算対象番号 &= "⑩"
                                    Case 11
                                        dtKyuufuData.加算対象番号 &= "⑪"
                                    Case 12
                                        dtKyuufuData.加算対象番号 &= "⑫"
                                End Select
                            Else
                                ' Each plain number is preceded by a space, which separates the
                                ' numbers in the joined text.
                                Select Case intCheckFieldNo
                                    Case 0, 1, 2
                                        dtKyuufuData.加算対象番号 &= " 1"
                                    Case 3
                                        dtKyuufuData.加算対象番号 &= " 2"
                                    Case 4
                                        dtKyuufuData.加算対象番号 &= " 3"
                                    Case 5
                                        dtKyuufuData.加算対象番号 &= " 4"
                                    Case 6
                                        dtKyuufuData.加算対象番号 &= " 5"
                                    Case 7
                                        dtKyuufuData.加算対象番号 &= " 6"
                                    Case 8
                                        dtKyuufuData.加算対象番号 &= " 7"
                                    Case 9
                                        If DBCOL(intCheckFieldNo) = "1" Then
                                            dtKyuufuData.加算対象番号 &= " 8"
                                        Else
                                            dtKyuufuData.加算対象番号 &= " 9"
                                        End If

                                    Case 10
                                        dtKyuufuData.加算対象番号 &= " 10"
                                    Case 11
                                        dtKyuufuData.加算対象番号 &= " 11"
                                    Case 12
                                        dtKyuufuData.加算対象番号 &= " 12"
                                End Select
                            End If

                        End If
                    Next

                    ' The 簡易書留引受番号 alias is read only for braralia, and a null value becomes an
                    ' empty string.
                    Select Case dJititaiData.市区町村名
                        Case "braralia"
                            dtKyuufuData.簡易書留引受番号 = If(IsDBNull(cFields("簡易書留引受番号").Value), "", cFields("簡易書留引受番号").Value.ToString)
                        Case "calsalin"
                            If gSystemMode = 0 Then
                                ' 生計同一 is True only when the text of the column is exactly "1".
                                ' The CASE expression makes みなし扶養 always 0 or 1, so CInt does not
                                ' meet a null.
                                dtKyuufuData.生計同一 = (cFields("生計同一").Value.ToString = "1")
                                dtKyuufuData.みなし扶養 = (CInt(cFields("みなし扶養").Value) = 1)
                            End If
                    End Select


                    ' The row is added before the print limit check below, so the row that trips
                    ' the limit is already in the list.
                    dKyuufuData.Add(dtKyuufuData)

                    ' intForCount is the zero-based index, so the label shows one less than the
                    ' rows read so far.
                    job_msg.Text = "出力データ取得中(" & intForCount & "件)..."
                    Application.DoEvents()

                    'バッチイメージ印刷用重複防止設定
                    If chkCSV.Checked = False And chkPDF.Checked = False AndAlso intForCount > 4999 Then
                        ' Applies only when neither CSV nor PDF output is chosen. The check passes
                        ' at index 5000, after 5,001 rows have been added, and ends the loop with
                        ' those rows kept.
                        ShowErrorMessageCommon("一度に印刷できるのは5,000件までです。それ以上は複数回に分けて印刷してください")
                        Exit While
                    End If

                    ' Advancing last keeps the Exit While above from skipping past a row that was
                    ' already added.
                    objRecordSet.MoveNext()

                End While

                ' Closed here so the shared recordset is free for the next query that uses it.
                objRecordSet.Close()
                ' pRecordCount receives the last zero-based index, one less than the number of
                ' rows added.
                pRecordCount = intForCount

                'データセット削除
                objRecordSet = Nothing
            Else
                ' A failed main query leaves intForCount at -1, so the check below replaces this
                ' message with mstrエラー内容 or the generic no-data message.
                ErrorMSG = "給付情報が取得できませんでした"
            End If

            ' Covers both a failed query and an empty result. With either one the function returns
            ' False, even when blnRet was True.
            If intForCount = -1 Then
                ' Text written to mstrエラー内容 since it was last cleared takes priority over the
                ' generic message.
                If mstrエラー内容.Trim() <> "" Then
                    ErrorMSG = mstrエラー内容
                Else
                    ErrorMSG = "該当する給付情報が取得できませんでした"
                End If
                Return False
            End If

            Return blnRet
        Catch ex As Exception
            ' The message includes the SQL last assigned, plus the barcode of the row being read
            ' when one has been read.
            If Not String.IsNullOrEmpty(strSQL) Then
                If strバーコード.Trim() <> "" Then
                    ShowErrorMessageException("印刷情報取得時にエラーが発生しました", ex.Message & " ﾊﾞｰｺｰﾄﾞ=" & strバーコード & " SQL=" & strSQL, cTitle, MessageBoxIcon.Error)
                Else
                    ShowErrorMessageException("印刷情報取得時にエラーが発生しました", ex.Message & " SQL=" & strSQL, cTitle, MessageBoxIcon.Error)
                End If
            Else
                ShowErrorMessageException("印刷情報取得時にエラーが発生しました", ex.Message, cTitle, MessageBoxIcon.Error)
            End If
            ' The recordset is closed only if it is still open, so the Close call does not fail on
            ' a recordset already closed.
            If mobjRecordSet IsNot Nothing AndAlso mobjRecordSet.State = ADODB.ObjectStateEnum.adStateOpen Then mobjRecordSet.Close()
            Return False
        End Try
    End Function

#End Region

End Class

' Gathers municipality settings and transfer records into module-level structures for the transfer
' data output. GetFileDataNew first reads key and text pairs from v項目名_自治体 into dJititaiData,
' choosing the keys by gSystemMode. It then runs two queries over the transfer and fixed-benefit
' tables, one for rows with 金融機関区分 = 1 and one for rows with 金融機関区分 = 0 joined to the bank master,
' and appends both into dFurikomiData up to dMaxDataCnt rows. The query shape depends on chk通知書,
' chkオンライン and the optType2 buttons, and d開始日 and d終了日 must be set before the call because they
' bound the date filter.
Option Strict Off
Option Explicit On

Imports ADODB
Imports Microsoft.Office.Interop
Imports ExcelCreator


Partial Public Class frm振込データ出力
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Returns True only when the settings query and both transfer queries succeed and at least one
    ''' transfer row was gathered; every False path sets ErrorMSG.
    ''' </summary>
    Private Function GetFileDataNew() As Boolean

        Dim Ret As Boolean = False
        Dim wIndex As Integer
        Dim wIndex2 As Integer
        Dim wSQL As String = ""

        ' Clears every dJititaiData field first, so a key missing from the view leaves its field
        ' empty instead of holding a value from an earlier call.
        mstrエラー内容 = String.Empty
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
        wSQL = ""
        wSQL = wSQL & "SELECT "
        wSQL = wSQL & " キー１"
        wSQL = wSQL & ",翻訳１"
        wSQL = wSQL & " FROM"
        wSQL = wSQL & " v項目名_自治体"
        ' Ascending key order matters because later rows overwrite earlier ones: keys 5 and 83
        ' both write 担当課, so when both exist the value for 83 is kept.
        wSQL = wSQL & " ORDER BY キー１"

        Ret = データ抽出(wSQL, mobjRecordSet, 180)

        If Ret = True Then
            With mobjRecordSet
                ' Each row is tested against every key, and a row that matches none changes
                ' nothing. Mode 0 reads keys 7 to 22 and mode 1 reads keys 57 to 72 into the same
                ' fields. Any other mode leaves those fields empty, and only keys 1, 5 and 83
                ' apply in every mode.
                Do Until .EOF
                    '事業主番号
                    If gSystemMode = 0 Then
                        If .Fields("キー１").Value = 7 Then
                            dJititaiData.事業主番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '事業主名
                        If .Fields("キー１").Value = 8 Then
                            dJititaiData.事業主名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        'ファイル名
                        If .Fields("キー１").Value = 9 Then
                            dJititaiData.ファイル名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '取扱金融機関支店番号
                        If .Fields("キー１").Value = 10 Then
                            dJititaiData.取扱局番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '委託者コード
                        If .Fields("キー１").Value = 11 Then
                            dJititaiData.委託者コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '振込依頼人名
                        If .Fields("キー１").Value = 12 Then
                            dJititaiData.振込依頼人名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '預金種目
                        If .Fields("キー１").Value = 13 Then
                            dJititaiData.預金種目 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '口座番号
                        If .Fields("キー１").Value = 14 Then
                            dJititaiData.口座番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        'ファイル名
                        If .Fields("キー１").Value = 15 Then
                            dJititaiData.ファイル名2 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '指定金融機関コード
                        If .Fields("キー１").Value = 16 Then
                            dJititaiData.指定金融機関コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '指定金融機関支店コード
                        If .Fields("キー１").Value = 17 Then
                            dJititaiData.指定金融機関支店コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        'ヘッダ種別コード
                        If .Fields("キー１").Value = 18 Then
                            dJititaiData.ヘッダ種別コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '指定金融機関名
                        If .Fields("キー１").Value = 19 Then
                            ' Names longer than 15 characters keep only their first 15. For
                            ' example, an 18-character value loses its last 3 characters.
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        '指定金融機関支店名
                        If .Fields("キー１").Value = 20 Then
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        '依頼銀行名
                        If .Fields("キー１").Value = 21 Then
                            dJititaiData.依頼銀行名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '依頼支店名
                        If .Fields("キー１").Value = 22 Then
                            dJititaiData.依頼支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                    ElseIf gSystemMode = 1 Then
                        '事業主番号
                        If .Fields("キー１").Value = 57 Then
                            dJititaiData.事業主番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '事業主名
                        If .Fields("キー１").Value = 58 Then
                            dJititaiData.事業主名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        'ファイル名
                        If .Fields("キー１").Value = 59 Then
                            dJititaiData.ファイル名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '取扱金融機関支店番号
                        If .Fields("キー１").Value = 60 Then
                            dJititaiData.取扱局番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '委託者コード
                        If .Fields("キー１").Value = 61 Then
                            dJititaiData.委託者コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '振込依頼人名
                        If .Fields("キー１").Value = 62 Then
                            dJititaiData.振込依頼人名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '預金種目
                        If .Fields("キー１").Value = 63 Then
                            dJititaiData.預金種目 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '口座番号
                        If .Fields("キー１").Value = 64 Then
                            dJititaiData.口座番号 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        'ファイル名
                        If .Fields("キー１").Value = 65 Then
                            dJititaiData.ファイル名2 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '指定金融機関コード
                        If .Fields("キー１").Value = 66 Then
                            dJititaiData.指定金融機関コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '指定金融機関支店コード
                        If .Fields("キー１").Value = 67 Then
                            dJititaiData.指定金融機関支店コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        'ヘッダ種別コード
                        If .Fields("キー１").Value = 68 Then
                            dJititaiData.ヘッダ種別コード = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '指定金融機関名
                        If .Fields("キー１").Value = 69 Then
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        '指定金融機関支店名
                        If .Fields("キー１").Value = 70 Then
                            If Len(CDB.NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        '依頼銀行名
                        If .Fields("キー１").Value = 71 Then
                            dJititaiData.依頼銀行名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        '依頼支店名
                        If .Fields("キー１").Value = 72 Then
                            dJititaiData.依頼支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                    End If
                    '担当課
                    If .Fields("キー１").Value = 5 Then
                        dJititaiData.担当課 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If
                    '担当課
                    If .Fields("キー１").Value = 83 Then
                        dJititaiData.担当課 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    '市区町村名
                    If .Fields("キー１").Value = 1 Then
                        dJititaiData.市区町村名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    .MoveNext()
                Loop
            End With
        Else
            ' On failure the recordset is closed and False is returned before dFurikomiData is
            ' touched.
            ErrorMSG = "自治体情報が取得できませんでした"
            With mobjRecordSet
                .Close()
            End With
            GetFileDataNew = Ret
            Exit Function
        End If

        ' wIndex is the last filled slot and is shared by both passes, so pass 1 rows follow pass
        ' 0 rows in the array; -1 means nothing has been stored yet.
        wIndex = -1

        ' Allocates dMaxDataCnt empty elements and discards any earlier contents. For example, 100
        ' gives indexes 0 to 99.
        ReDim dFurikomiData(dMaxDataCnt - 1)

        ' Pass 0 takes rows with 金融機関区分 = 1 and has no bank master join. Pass 1 takes rows with
        ' 金融機関区分 = 0 and left-joins 銀行マスタ to get bank and branch names. All other filters are the
        ' same in both passes.
        For wIndex2 = 0 To 1
            '通知書印刷による帳票（振込の医療連絡票）　通知書UPS帳票　修正前
            If chk通知書.Checked = True Then
                '通知書印刷による帳票（振込の医療連絡票）　通知書UPS帳票　修正前ここから
                wSQL = ""
                ' In this variant, a is 定額給付情報 and b is 振込情報, and personal details are joined from
                ' the recipient DB. The date filter always uses 口座情報登録日, whatever the optType2
                ' buttons say.
                wSQL = wSQL & "SELECT "
                wSQL = wSQL & "a.世帯コード, a.代表者番号, a.支給番号, a.給付額計, a.振込み日, "
                wSQL = wSQL & "a.審査日, a.振込み予定日, b.*, "
                If wIndex2 = 1 Then
                    ' Bank name columns exist only in pass 1 because only that pass joins c. The
                    ' reading loop reads them only when wIndex2 = 1.
                    wSQL = wSQL & " c.銀行名, c.支店名, c.銀行名カナ, c.支店名カナ, "
                End If
                wSQL = wSQL & "d.漢字氏名, d.カナ氏名, d.生年月日, d.続柄コード, d.続柄名, "

                wSQL = wSQL & "d.送付先郵便番号, d.送付先住所１, d.送付先住所２, "
                '異動情報
                wSQL = wSQL & "d.異動先郵便番号, d.異動先住所１, d.異動先住所２, "
                wSQL = wSQL & "d.現住所郵便番号, d.現住所１, d.現住所２, "
                '子育て給付 増補給付
                wSQL = wSQL & "d.定額給付額区分, d.定額給付辞退フラグ, d.子育て給付辞退フラグ "

                wSQL = wSQL & " FROM "
                wSQL = wSQL & "((" & 受付ＤＢ物理名 & "定額給付情報 a INNER JOIN "
                wSQL = wSQL & 受付ＤＢ物理名 & "振込情報 b "
                wSQL = wSQL & " ON a.世帯コード = b.世帯コード AND a.種別コード = b.種別コード AND a.国籍区分 = b.国籍区分) "
                wSQL = wSQL & " INNER JOIN "
                wSQL = wSQL & " " & 受給者ＤＢ物理名 & "個人情報 d "
                wSQL = wSQL & " ON a.[バーコード] = d.[バーコード] AND a.代表者番号 = d.個人番号)"
                If wIndex2 = 1 Then
                    wSQL = wSQL & " LEFT JOIN "
                    wSQL = wSQL & " " & 受付ＤＢ物理名 & "銀行マスタ c "
                    ' The bank master codes are cast to numbers before comparing them with 振込情報,
                    ' so text such as "0005" matches the number 5.
                    wSQL = wSQL & " ON b.金融機関コード = CAST(c.銀行コード AS smallint) AND b.支店コード = CAST(c.支店コード AS int) "
                End If

                wSQL = wSQL & " WHERE "

                wSQL = wSQL & "     (b.支給方法区分 = 1 OR b.支給方法区分 = 2)"
                wSQL = wSQL & " AND a.給付額計 > 0 "
                ' Restricts rows to the same mode that chose the settings keys above.
                wSQL = wSQL & " AND a.種別コード = " & gSystemMode
                If wIndex2 = 0 Then
                    wSQL = wSQL & " AND b.金融機関区分 = 1"
                ElseIf wIndex2 = 1 Then
                    wSQL = wSQL & " AND b.金融機関区分 = 0"
                End If
                ' Only rows whose 状態フラグ is 6 are output.
                wSQL = wSQL & " AND a.状態フラグ = 6"

                ' The online filter applies only while the checkbox is visible. When it is
                ' checked, only 給付方法 '3' is kept; when unchecked, '3' is excluded; when hidden,
                ' both kinds pass. The column has no table alias.
                If chkオンライン.Visible = True Then
                    If chkオンライン.Checked = True Then
                        wSQL = wSQL & " AND [給付方法] = '3'"
                    Else
                        wSQL = wSQL & " AND [給付方法] <> '3'"
                    End If
                End If

                ' Both bounds are inclusive. CDB.To日付型 turns the dates into SQL literal text that
                ' is concatenated into the query.
                wSQL = wSQL & " AND (a.[口座情報登録日] >= " & CDB.To日付型(d開始日) & " AND a.[口座情報登録日] <= " & CDB.To日付型(d終了日) & ")"
                wSQL = wSQL & " AND b.削除フラグ = 0"
                If wIndex2 = 1 Then
                    ' The join keys repeated in WHERE still keep pass 1 rows that have no bank
                    ' master match, as the join is LEFT.
                    wSQL = wSQL & " AND (c.銀行コード IS NULL OR b.金融機関コード = CAST(c.銀行コード AS smallint))"
                    wSQL = wSQL & " AND (c.銀行コード IS NULL OR b.支店コード = CAST(c.支店コード AS int))"
                End If

                ' Only the municipality with this exact name is ordered by 審査日時; every other one
                ' is ordered by 口座情報登録日. This order sets the row positions in dFurikomiData.
                If dJititaiData.市区町村名 = "富士宮市" Then
                    wSQL = wSQL & " ORDER BY a.審査日時"
                Else
                    wSQL = wSQL & " ORDER BY a.口座情報登録日"
                End If

                '通知書印刷による帳票（振込の医療連絡票）　通知書UPS帳票　修正前ここまで
            Else

                ' In this variant the aliases are swapped: a is 振込情報 and b is 定額給付情報. Column
                ' references below must follow that.
                wSQL = ""
                wSQL = wSQL & "SELECT"
                wSQL = wSQL & " a.*, b.給付額計, b.支給番号, b.バーコード"
                If wIndex2 = 1 Then
                    wSQL = wSQL & ", c.銀行名, c.支店名, c.銀行名カナ, c.支店名カナ"
                End If
                wSQL = wSQL & " FROM "
                wSQL = wSQL & "(" & 受付ＤＢ物理名 & "定額給付情報 b INNER JOIN "
                wSQL = wSQL & 受付ＤＢ物理名 & "振込情報 a "
                wSQL = wSQL & " ON a.世帯コード = b.世帯コード AND a.種別コード = b.種別コード AND a.国籍区分 = b.国籍区分) "
                If wIndex2 = 1 Then
                    wSQL = wSQL & " LEFT JOIN "
                    wSQL = wSQL & " " & 受付ＤＢ物理名 & "銀行マスタ c "
                    wSQL = wSQL & " ON a.金融機関コード = CAST(c.銀行コード AS smallint) AND a.支店コード = CAST(c.支店コード AS int) "
                End If
                wSQL = wSQL & " WHERE "
                wSQL = wSQL & " b.種別コード = " & gSystemMode
                wSQL = wSQL & " AND (a.支給方法区分 = 1 OR a.支給方法区分 = 2)"
                If wIndex2 = 0 Then
                    wSQL = wSQL & " AND a.金融機関区分 = 1"
                ElseIf wIndex2 = 1 Then
                    wSQL = wSQL & " AND a.金融機関区分 = 0"
                End If
                wSQL = wSQL & " AND b.状態フラグ = 6"

                If chkオンライン.Visible = True Then
                    If chkオンライン.Checked = True Then
                        wSQL = wSQL & " AND [給付方法] = '3'"
                    Else
                        wSQL = wSQL & " AND [給付方法] <> '3'"
                    End If
                End If

                wSQL = wSQL & " AND b.給付額計 > 0 "
                ' The date column follows the option buttons. If neither button is checked, no
                ' date filter is added, and ORDER BY is omitted unless the municipality name
                ' matches.
                If optType2_1.Checked = True Then
                    wSQL = wSQL & " AND (b.[受付日] >= " & CDB.To日付型(d開始日) & " AND b.[受付日] <= " & CDB.To日付型(d終了日) & ")"
                ElseIf optType2_2.Checked = True Then
                    wSQL = wSQL & " AND (b.[口座情報登録日] >= " & CDB.To日付型(d開始日) & " AND b.[口座情報登録日] <= " & CDB.To日付型(d終了日) & ")"
                End If
                wSQL = wSQL & " AND a.削除フラグ = 0"
                If dJititaiData.市区町村名 = "富士宮市" Then
                    wSQL = wSQL & " ORDER BY b.審査日時"
                ElseIf optType2_1.Checked = True Then
                    wSQL = wSQL & " ORDER BY b.受付日"
                ElseIf optType2_2.Checked = True Then
                    wSQL = wSQL & " ORDER BY b.口座情報登録日"
                End If

            End If


            ' Both passes reuse mobjRecordSet and the same time argument of 180 as the settings
            ' query.
            Ret = データ抽出(wSQL, mobjRecordSet, 180)
            If Ret = True Then
                With mobjRecordSet

                    Do Until .EOF = True
                        ' The check runs before the increment, so reading stops once the last slot
                        ' is filled. For example, with dMaxDataCnt 100, once wIndex reaches 99 the
                        ' loop exits, pass 1 then exits on its first row, and the extra rows are
                        ' dropped without a message.
                        If wIndex = dMaxDataCnt - 1 Then
                            Exit Do
                        End If

                        wIndex = wIndex + 1

                        ' Null numeric columns become 0, and null text columns go through
                        ' CDB.NullToSpace.
                        dFurikomiData(wIndex).国籍区分 = IIf(IsDBNull(.Fields("国籍区分").Value), 0, .Fields("国籍区分").Value)
                        dFurikomiData(wIndex).バーコード = CDB.NullToSpace(.Fields("バーコード").Value).ToString
                        dFurikomiData(wIndex).世帯コード = IIf(IsDBNull(.Fields("世帯コード").Value), 0, .Fields("世帯コード").Value)
                        dFurikomiData(wIndex).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)

                        If wIndex2 = 0 Then
                            ' Pass 0 rows get the fixed code "9900" and keep the branch code text
                            ' as read, without padding. Pass 1 pads with zeros, so bank 5 becomes
                            ' "0005" and branch 12 becomes "012".
                            dFurikomiData(wIndex).金融機関コード = "9900"
                            dFurikomiData(wIndex).総合口座記号 = CDB.NullToSpace(.Fields("支店コード").Value).ToString
                        ElseIf wIndex2 = 1 Then
                            dFurikomiData(wIndex).金融機関コード = Format(IIf(IsDBNull(.Fields("金融機関コード").Value), 0, .Fields("金融機関コード").Value), "0000")
                            dFurikomiData(wIndex).総合口座記号 = Format(IIf(IsDBNull(.Fields("支店コード").Value), 0, .Fields("支店コード").Value), "000")
                        End If
                        ' The account number is padded to seven digits, so 1234 becomes "0001234"
                        ' and null becomes "0000000".
                        dFurikomiData(wIndex).総合口座番号 = Format(IIf(IsDBNull(.Fields("口座番号").Value), 0, .Fields("口座番号").Value), "0000000")
                        dFurikomiData(wIndex).口座種類コード = CDB.NullToSpace(.Fields("口座種類コード").Value).ToString

                        ' Padding and then cutting always gives exactly 30 characters. "ABC"
                        ' becomes ABC followed by 27 spaces, and a longer name loses everything
                        ' after the 30th character.
                        dFurikomiData(wIndex).氏名 = CDB.NullToSpace(.Fields("口座名義人カナ").Value).ToString + Space(30)
                        dFurikomiData(wIndex).氏名 = dFurikomiData(wIndex).氏名.Substring(0, 30)

                        dFurikomiData(wIndex).給付額計 = IIf(IsDBNull(.Fields("給付額計").Value), 0, .Fields("給付額計").Value)
                        If wIndex2 = 1 Then
                            ' Kana bank and branch names are cut to 15 characters, while the kanji
                            ' names are stored whole. Pass 0 never assigns these four fields, so
                            ' they keep the defaults of the freshly allocated element.
                            If Len(CDB.NullToSpace(.Fields("銀行名カナ").Value).ToString) > 15 Then
                                dFurikomiData(wIndex).金融機関名 = CDB.NullToSpace(.Fields("銀行名カナ").Value).ToString.Substring(0, 15)
                            Else
                                dFurikomiData(wIndex).金融機関名 = CDB.NullToSpace(.Fields("銀行名カナ").Value).ToString
                            End If
                            If Len(CDB.NullToSpace(.Fields("支店名カナ").Value).ToString) > 15 Then
                                dFurikomiData(wIndex).支店名 = CDB.NullToSpace(.Fields("支店名カナ").Value).ToString.Substring(0, 15)
                            Else
                                dFurikomiData(wIndex).支店名 = CDB.NullToSpace(.Fields("支店名カナ").Value).ToString
                            End If
                            dFurikomiData(wIndex).振込銀行名 = CDB.NullToSpace(.Fields("銀行名").Value).ToString
                            dFurikomiData(wIndex).振込支店名 = CDB.NullToSpace(.Fields("支店名").Value).ToString
                        End If

                        .MoveNext()
                    Loop
                End With

            Else
                ' A failure in either pass closes the recordset and exits. The function returns
                ' False because its return value was never assigned, and any rows already read
                ' stay in dFurikomiData at its full allocated size.
                With mobjRecordSet
                    .Close()
                End With
                ErrorMSG = "振込情報が取得できませんでした"
                Exit Function
            End If

        Next wIndex2

        ' Shrinks the array to the filled count while keeping its contents. A wIndex of 4 leaves 5
        ' elements, and -1 leaves an empty array.
        ReDim Preserve dFurikomiData(wIndex)

        ' Both queries succeeded but returned no rows, which is still reported as a failure.
        If wIndex = -1 Then
            ErrorMSG = "該当する振込情報がありませんでした"
            Ret = False
        End If

        ' Closes the recordset from the last pass on both the success path and the no-rows path.
        With mobjRecordSet
            .Close()
        End With

        ' Ret is True from the last query unless no rows were found.
        GetFileDataNew = Ret

    End Function

End Class

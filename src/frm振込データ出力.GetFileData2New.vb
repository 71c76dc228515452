' Gathers the data for a bank-transfer output from the database into the form's shared arrays.
' First it reads municipality settings from v項目名_自治体 into dJititaiData. gSystemMode decides which
' key range feeds those settings, and the same value is the 種別コード filter on the transfer rows.
' Transfer rows are then read in two passes that append to dFurikomiData, and also to pKyuufuData
' when chk通知書 is checked. The passes share one counter, intPATAN, so both fill a single sequence
' capped at dMaxDataCnt, and the arrays are trimmed to the filled length at the end. Any failure
' or an empty result sets ErrorMSG and returns False.
Option Strict Off
Option Explicit On

Partial Public Class frm振込データ出力
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Returns False with ErrorMSG set when the settings query fails, when either transfer query
    ''' fails, or when neither pass stores a row. p指定分 only narrows pass 1 to the designated
    ''' institution code taken from the settings.
    ''' </summary>
    Private Function GetFileData2New(Optional ByVal p指定分 As Boolean = False) As Boolean

        Dim strSQL As String
        Dim r As Boolean = False
        Dim frd As ADODB.Fields
        Dim intPATAN As Integer

        ' Every settings field is cleared first, so a key missing from the view leaves its field
        ' empty rather than holding a value from an earlier call.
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

        strSQL = ""
        strSQL = strSQL & "SELECT"
        strSQL = strSQL & " キー１"
        strSQL = strSQL & ",翻訳１"
        strSQL = strSQL & " FROM"
        strSQL = strSQL & " v項目名_自治体"
        strSQL = strSQL & " ORDER BY キー１"
        r = データ抽出(strSQL, mobjRecordSet, 180)
        If r Then
            With mobjRecordSet
                Do Until .EOF

                    ' Mode 0 reads keys 7 to 22 and mode 1 reads keys 57 to 72, with matching
                    ' offsets feeding the same field (for example key 9 and key 59 both set
                    ' ファイル名). In any other mode these fields stay empty.
                    If gSystemMode = 0 Then

                        If .Fields("キー１").Value = 7 Then
                            dJititaiData.事業主番号 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 8 Then
                            dJititaiData.事業主名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 9 Then
                            dJititaiData.ファイル名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 10 Then
                            dJititaiData.取扱局番号 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 11 Then
                            dJititaiData.委託者コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 12 Then
                            dJititaiData.振込依頼人名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 13 Then
                            dJititaiData.預金種目 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 14 Then
                            dJititaiData.口座番号 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 15 Then
                            dJititaiData.ファイル名2 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 16 Then
                            dJititaiData.指定金融機関コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 17 Then
                            dJititaiData.指定金融機関支店コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 18 Then
                            dJititaiData.ヘッダ種別コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 19 Then
                            ' Names longer than 15 characters keep only their first 15, so a
                            ' 20-character name loses its last 5; shorter names are kept whole.
                            If Len(NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関名 = NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関名 = NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        If .Fields("キー１").Value = 20 Then
                            If Len(NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関支店名 = NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関支店名 = NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        If .Fields("キー１").Value = 21 Then
                            dJititaiData.依頼銀行名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 22 Then
                            dJititaiData.依頼支店名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If

                    ElseIf gSystemMode = 1 Then

                        If .Fields("キー１").Value = 57 Then
                            dJititaiData.事業主番号 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 58 Then
                            dJititaiData.事業主名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 59 Then
                            dJititaiData.ファイル名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 60 Then
                            dJititaiData.取扱局番号 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 61 Then
                            dJititaiData.委託者コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 62 Then
                            dJititaiData.振込依頼人名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 63 Then
                            dJititaiData.預金種目 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 64 Then
                            dJititaiData.口座番号 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 65 Then
                            dJititaiData.ファイル名2 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 66 Then
                            dJititaiData.指定金融機関コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 67 Then
                            dJititaiData.指定金融機関支店コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 68 Then
                            dJititaiData.ヘッダ種別コード = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 69 Then
                            If Len(NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関名 = NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関名 = NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        If .Fields("キー１").Value = 70 Then
                            If Len(NullToSpace(.Fields("翻訳１").Value).ToString) > 15 Then
                                dJititaiData.指定金融機関支店名 = NullToSpace(.Fields("翻訳１").Value).ToString.Substring(0, 15)
                            Else
                                dJititaiData.指定金融機関支店名 = NullToSpace(.Fields("翻訳１").Value).ToString
                            End If
                        End If
                        If .Fields("キー１").Value = 71 Then
                            dJititaiData.依頼銀行名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If
                        If .Fields("キー１").Value = 72 Then
                            dJititaiData.依頼支店名 = NullToSpace(.Fields("翻訳１").Value).ToString
                        End If

                    End If

                    ' Keys 5 and 83 both set 担当課 in every mode. Because rows arrive ordered by
                    ' キー１, key 83 overwrites key 5 when both are present.
                    If .Fields("キー１").Value = 5 Then
                        dJititaiData.担当課 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    If .Fields("キー１").Value = 83 Then
                        dJititaiData.担当課 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    ' Key 1 supplies the municipality name, which later decides the ORDER BY of
                    ' the transfer query.
                    If .Fields("キー１").Value = 1 Then
                        dJititaiData.市区町村名 = NullToSpace(.Fields("翻訳１").Value).ToString
                    End If

                    .MoveNext()
                Loop
            End With
        Else
            ErrorMSG = "自治体情報が取得できませんでした"
            ' On this failure path the function returns with r False before any transfer array is
            ' resized.
            mobjRecordSet.Close()
            Return r
        End If

        ' intPATAN is the index of the last filled slot, with -1 meaning none. It is shared across
        ' both passes, so pass 1 rows continue after the pass 0 rows.
        intPATAN = -1
        ' The arrays are sized to the cap up front and trimmed after both passes, so indexes 0 to
        ' dMaxDataCnt - 1 are writable during the loops.
        ReDim dFurikomiData(dMaxDataCnt - 1)
        If chk通知書.Checked Then
            ReDim pKyuufuData(dMaxDataCnt - 1)
        End If

        ' Pass 0 takes rows with 金融機関区分 = 1 and no bank master data. Pass 1 takes rows with 金融機関区分
        ' = 0 and adds bank and branch names from the master.
        For intCNT2 As Integer = 0 To 1

            strSQL = ""
            strSQL = strSQL & "SELECT"
            strSQL = strSQL & " a.*, b.給付額計, b.支給番号, b.バーコード"

            If intCNT2 = 1 Then
                strSQL = strSQL & ", c.銀行名, c.支店名, c.銀行名カナ, c.支店名カナ"
            End If

            strSQL = strSQL & " FROM "

            strSQL = strSQL & "(" & 受付ＤＢ物理名 & "定額給付情報 b"
            strSQL = strSQL & " INNER JOIN " & 受付ＤＢ物理名 & "振込情報 a "
            strSQL = strSQL & " ON a.世帯コード = b.世帯コード AND a.種別コード = b.種別コード AND a.国籍区分 = b.国籍区分) "

            If intCNT2 = 1 Then
                strSQL = strSQL & " LEFT JOIN "
                strSQL = strSQL & " " & 受付ＤＢ物理名 & "銀行マスタ c "
                ' The LEFT JOIN keeps transfer rows that have no master entry, and their names
                ' come back null. The CASTs compare the master codes numerically, so a master code
                ' of '0005' matches a stored 5.
                strSQL = strSQL & " ON a.金融機関コード = CAST(c.銀行コード AS smallint) AND a.支店コード = CAST(c.支店コード AS int) "
            End If

            strSQL = strSQL & " WHERE "
            ' Filtering on gSystemMode keeps the rows in the same mode whose key range filled the
            ' settings above.
            strSQL = strSQL & " b.種別コード = " & gSystemMode

            strSQL = strSQL & " AND (a.支給方法区分 = 1 OR a.支給方法区分 = 2)"

            If intCNT2 = 0 Then
                strSQL = strSQL & " AND a.金融機関区分 = 1"
            ElseIf intCNT2 = 1 Then
                strSQL = strSQL & " AND a.金融機関区分 = 0"
            End If

            strSQL = strSQL & " AND b.状態フラグ = 6"


            ' The online filter applies only while the checkbox is visible. When it is hidden,
            ' rows of every 給付方法 are included.
            If chkオンライン.Visible Then

                If chkオンライン.Checked Then
                    strSQL = strSQL & " AND [給付方法] = '3'"
                Else
                    strSQL = strSQL & " AND [給付方法] <> '3'"
                End If

            End If

            strSQL = strSQL & " AND b.給付額計 > 0 "

            ' The date range filters either 受付日 or 口座情報登録日, depending on which option is checked.
            ' If neither option is checked, no date condition is added.
            If Me.optType2_1.Checked = True Then
                strSQL = strSQL & " AND (b.[受付日] >= " & To日付型(d開始日)
                strSQL = strSQL & " AND b.[受付日] <= " & To日付型(d終了日) & ")"

            ElseIf Me.optType2_2.Checked = True Then
                strSQL = strSQL & " AND (b.[口座情報登録日] >= " & To日付型(d開始日)
                strSQL = strSQL & " AND b.[口座情報登録日] <= " & To日付型(d終了日) & ")"

            End If

            strSQL = strSQL & " AND a.削除フラグ = 0"

            '指定分はここで条件追加
            If intCNT2 = 1 Then
                If p指定分 Then
                    ' Single quotes in the code are doubled before it is embedded, so the literal
                    ' stays closed. The value is then cast to smallint to compare with a.金融機関コード.
                    strSQL = strSQL & " AND a.金融機関コード = CAST('" & Replace(dJititaiData.指定金融機関コード, "'", "''") & "' AS smallint)"
                End If
            End If

            ' For one specific municipality, rows are ordered by 審査日時. Otherwise the checked date
            ' option picks the order, and if neither option is checked no ORDER BY is added.
            If dJititaiData.市区町村名 = "富士宮市" Then
                strSQL = strSQL & " ORDER BY b.審査日時"
            Else
                If Me.optType2_1.Checked = True Then
                    strSQL = strSQL & " ORDER BY b.受付日"

                ElseIf Me.optType2_2.Checked = True Then
                    strSQL = strSQL & " ORDER BY b.口座情報登録日"

                End If
            End If

            r = データ抽出(strSQL, mobjRecordSet, 180)
            '該当するレコードがあった場合
            If r = True Then
                With mobjRecordSet
                    frd = .Fields

                    Do Until .EOF

                        ' Once the last slot (dMaxDataCnt - 1) is filled, this check ends the
                        ' loop, and pass 1 also stops at its first row. For example, with a cap of
                        ' 100 and 80 rows in pass 0, pass 1 can add only 20.
                        If intPATAN = dMaxDataCnt - 1 Then Exit Do

                        intPATAN = intPATAN + 1
                        ' Null numeric columns become 0 here, while null text columns go through
                        ' NullToSpace.
                        dFurikomiData(intPATAN).国籍区分 = If(IsDBNull(frd("国籍区分").Value), 0, frd("国籍区分").Value)
                        dFurikomiData(intPATAN).バーコード = NullToSpace(frd("バーコード").Value).ToString
                        dFurikomiData(intPATAN).世帯コード = If(IsDBNull(frd("世帯コード").Value), 0, frd("世帯コード").Value)
                        dFurikomiData(intPATAN).支給番号 = If(IsDBNull(frd("支給番号").Value), 0, frd("支給番号").Value)
                        '仮の金融機関コードと総合口座記号
                        If intCNT2 = 0 Then
                            ' Pass 0 rows get the fixed code "9900" and carry the 支店コード text
                            ' unpadded as 総合口座記号.
                            dFurikomiData(intPATAN).金融機関コード = "9900"
                            '支店コードは総合口座記号
                            dFurikomiData(intPATAN).総合口座記号 = NullToSpace(frd("支店コード").Value).ToString
                        ElseIf intCNT2 = 1 Then
                            ' Pass 1 zero-pads its codes: 金融機関コード 5 becomes "0005" and 支店コード 12
                            ' becomes "012". A null becomes "0000" or "000".
                            dFurikomiData(intPATAN).金融機関コード = Format(If(IsDBNull(frd("金融機関コード").Value), 0, frd("金融機関コード").Value), "0000")
                            dFurikomiData(intPATAN).総合口座記号 = Format(If(IsDBNull(frd("支店コード").Value), 0, frd("支店コード").Value), "000")
                        End If

                        ' The account number is padded to seven digits in both passes, so 12345
                        ' becomes "0012345".
                        dFurikomiData(intPATAN).総合口座番号 = Format(If(IsDBNull(frd("口座番号").Value), 0, frd("口座番号").Value), "0000000")
                        dFurikomiData(intPATAN).口座種類コード = NullToSpace(frd("口座種類コード").Value).ToString
                        dFurikomiData(intPATAN).氏名 = NullToSpace(frd("口座名義人カナ").Value).ToString
                        dFurikomiData(intPATAN).給付額計 = If(IsDBNull(frd("給付額計").Value), 0, frd("給付額計").Value)

                        ' Bank and branch name columns are selected only in pass 1, so pass 0
                        ' leaves these fields unset.
                        If intCNT2 = 1 Then
                            dFurikomiData(intPATAN).金融機関名 = NullToSpace(frd("銀行名カナ").Value).ToString
                            dFurikomiData(intPATAN).支店名 = NullToSpace(frd("支店名カナ").Value).ToString
                            dFurikomiData(intPATAN).振込銀行名 = NullToSpace(frd("銀行名").Value).ToString
                            dFurikomiData(intPATAN).振込支店名 = NullToSpace(frd("支店名").Value).ToString
                        End If

                        ' pKyuufuData is filled at the same index as dFurikomiData, so entry i of
                        ' each array describes the same row.
                        If chk通知書.Checked Then

                            pKyuufuData(intPATAN).世帯コード = If(IsDBNull(frd("世帯コード").Value), 0, frd("世帯コード").Value)
                            pKyuufuData(intPATAN).代表者番号 = If(IsDBNull(frd("代表者番号").Value), 0, frd("代表者番号").Value)
                            pKyuufuData(intPATAN).支給番号 = If(IsDBNull(frd("支給番号").Value), 0, frd("支給番号").Value)
                            pKyuufuData(intPATAN).給付額計 = If(IsDBNull(frd("給付額計").Value), 0, frd("給付額計").Value)
                            ' A null date leaves its field at its default instead of being
                            ' converted to the Japanese-era form "gy年M月d日".
                            If Not IsDBNull(.Fields("振込み日").Value) Then
                                pKyuufuData(intPATAN).振込み日 = C日付.和暦変換(frd("振込み日").Value, "gy年M月d日")
                            End If
                            If Not IsDBNull(.Fields("振込み予定日").Value) Then
                                pKyuufuData(intPATAN).振込予定日 = C日付.和暦変換(frd("振込み予定日").Value, "gy年M月d日")
                            End If
                            If Not IsDBNull(.Fields("審査日").Value) Then
                                pKyuufuData(intPATAN).審査日 = C日付.和暦変換(frd("審査日").Value, "gy年M月d日")
                            End If
                            pKyuufuData(intPATAN).支給方法区分 = NullToSpace(frd("支給方法区分").Value).ToString
                            If intCNT2 = 1 Then
                                pKyuufuData(intPATAN).金融機関名 = NullToSpace(frd("銀行名").Value).ToString
                                pKyuufuData(intPATAN).支店名 = NullToSpace(frd("支店名").Value).ToString
                            End If
                            pKyuufuData(intPATAN).口座種類コード = If(IsDBNull(frd("口座種類コード").Value), 0, frd("口座種類コード").Value)
                            pKyuufuData(intPATAN).口座番号 = NullToSpace(frd("口座番号").Value).ToString
                            pKyuufuData(intPATAN).口座名義人カナ = NullToSpace(frd("口座名義人カナ").Value).ToString
                            ' The kanji name is preferred, and the kana name is used when the
                            ' kanji name is empty.
                            If NullToSpace(frd("漢字氏名").Value).ToString <> "" Then
                                pKyuufuData(intPATAN).氏名 = NullToSpace(frd("漢字氏名").Value).ToString
                            Else
                                pKyuufuData(intPATAN).氏名 = NullToSpace(frd("カナ氏名").Value).ToString
                            End If
                            pKyuufuData(intPATAN).生年月日 = C日付.和暦変換(frd("生年月日").Value, "gy年M月d日")
                            pKyuufuData(intPATAN).続柄コード = NullToSpace(frd("続柄コード").Value).ToString
                            pKyuufuData(intPATAN).続柄名 = NullToSpace(frd("続柄名").Value).ToString

                            ' The address is chosen by priority. The mailing address is used if
                            ' its postal code is nonblank, then the moved-to address, then the
                            ' current address. Whichever postal code is chosen is padded to seven
                            ' digits.
                            If NullToSpace(frd("送付先郵便番号").Value).ToString.Trim <> "" Then
                                pKyuufuData(intPATAN).郵便番号 = Format(If(IsDBNull(frd("送付先郵便番号").Value), 0, frd("送付先郵便番号").Value), "0000000")
                                pKyuufuData(intPATAN).住所１ = NullToSpace(frd("送付先住所１").Value).ToString
                                pKyuufuData(intPATAN).住所２ = NullToSpace(frd("送付先住所２").Value).ToString
                            ElseIf NullToSpace(.Fields("異動先郵便番号").Value).ToString.Trim <> "" Then

                                pKyuufuData(intPATAN).郵便番号 = Format(If(IsDBNull(frd("異動先郵便番号").Value), 0, frd("異動先郵便番号").Value), "0000000")
                                pKyuufuData(intPATAN).住所１ = NullToSpace(frd("異動先住所１").Value).ToString
                                pKyuufuData(intPATAN).住所２ = NullToSpace(frd("異動先住所２").Value).ToString
                            Else
                                pKyuufuData(intPATAN).郵便番号 = Format(If(IsDBNull(frd("現住所郵便番号").Value), 0, frd("現住所郵便番号").Value), "0000000")
                                pKyuufuData(intPATAN).住所１ = NullToSpace(frd("現住所１").Value).ToString
                                pKyuufuData(intPATAN).住所２ = NullToSpace(frd("現住所２").Value).ToString
                            End If
                            pKyuufuData(intPATAN).給付額区分 = If(IsDBNull(frd("定額給付額区分").Value), 0, frd("定額給付額区分").Value)
                            ' The decline-flag column follows the mode: 定額給付辞退フラグ for mode 0 and
                            ' 子育て給付辞退フラグ for any other mode.
                            If gSystemMode = 0 Then
                                pKyuufuData(intPATAN).辞退フラグ = NullToSpace(frd("定額給付辞退フラグ").Value).ToString
                            Else
                                pKyuufuData(intPATAN).辞退フラグ = NullToSpace(frd("子育て給付辞退フラグ").Value).ToString
                            End If
                        End If

                        .MoveNext()
                    Loop

                End With
            Else
                ' A failed query in either pass ends the function here. ErrorMSG is set and the
                ' implicit Boolean return value is False.
                mobjRecordSet.Close()
                ErrorMSG = "振込情報が取得できませんでした"
                Exit Function
            End If

        Next intCNT2

        ' The arrays are trimmed to intPATAN + 1 elements, so three stored rows leave indexes 0 to
        ' 2. With no rows, intPATAN is -1 and ReDim Preserve to -1 leaves an empty array.
        ReDim Preserve dFurikomiData(intPATAN)
        If chk通知書.Checked Then
            ReDim Preserve pKyuufuData(intPATAN)
        End If

        ' r still holds the result of the pass 1 query here, so it is True unless no row was
        ' stored at all, which is reported as a failure.
        If intPATAN = -1 Then
            ErrorMSG = "該当する振込情報がありませんでした"
            r = False
        End If
        mobjRecordSet.Close()
        Return r

    End Function


End Class

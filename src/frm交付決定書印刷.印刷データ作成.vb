' Builds the print records for a grant decision notice, with a helper that runs SQL through the
' shared database object and another that can prefix the municipality name to an address.
' MakePrintData walks dKyuufuData from index 0 to pRecordCount and fills a freshly sized
' dPrintData. It splits addresses and names into fixed-width lines, formats money, dates and
' postal codes, and builds a sort key. Several branches depend on the municipality name in
' dJititaiData and on the form's option buttons and check boxes, so those must be set before it
' runs.
Imports ADODB

Partial Public Class frm交付決定書印刷
    Inherits EturanKanri.frm受付系画面ベース

    ''' <summary>
    ''' Highest index, not a count: MakePrintData sizes dPrintData to pRecordCount + 1 elements and
    ''' reads dKyuufuData up to this index, so dKyuufuData must hold at least that many entries.
    ''' </summary>
    Private pRecordCount As Long

    ''' <summary>
    ''' Its trimmed text becomes the document management number only in the braralia case when
    ''' gSystemMode is 1 and CSV output is unchecked.
    ''' </summary>
    Friend WithEvents txt番号 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' With chkCName checked, prepends dJititaiData.市区町村名 unless the address already starts with it
    ''' or contains 県; e.g. name A市 and address B町1-2 give A市B町1-2, while an address containing 県 is
    ''' returned unchanged.
    ''' </summary>
    Private Function append市区町村(住所 As String) As String
        If chkCName.Checked Then
            If 住所.StartsWith(dJititaiData.市区町村名) = False AndAlso 住所.Contains("県") = False Then
                Return dJititaiData.市区町村名 + 住所
            End If
        End If
        Return 住所
    End Function

    ''' <summary>
    ''' Returns RsSelect's result; on failure it copies the database error text into mstrエラー内容 and
    ''' closes any recordset that was created, so callers should not use objRecordSet after a False
    ''' return.
    ''' </summary>
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As Recordset, Optional ByVal intCommandTimeout As Integer = 30) As Boolean
        Dim objDB As CDB = gobjDB
        データ抽出 = objDB.RsSelect(strSql, objRecordSet, intCommandTimeout)

        If データ抽出 = False Then
            mstrエラー内容 = objDB.エラー内容
            If objRecordSet IsNot Nothing Then
                objRecordSet.Close()
            End If
        End If
        objDB = Nothing
    End Function

    Private Sub MakePrintData()
        ' ReDim without Preserve discards earlier print data, so fields not assigned below keep
        ' their default values.
        ReDim dPrintData(pRecordCount)
        Dim i As Long
        For i = 0 To pRecordCount
            dPrintData(i).代表者番号 = dKyuufuData(i).代表者番号
            dPrintData(i).世帯コード = dKyuufuData(i).世帯コード
            dPrintData(i).国籍区分 = dKyuufuData(i).国籍区分
            dPrintData(i).バーコード = dKyuufuData(i).バーコード
            dPrintData(i).本世帯コード = dKyuufuData(i).本世帯コード
            dPrintData(i).世帯人数 = dKyuufuData(i).世帯人数
            dPrintData(i).市内外 = dKyuufuData(i).市内外
            ' Every record gets the same dispatch date, d発送日, converted to the Japanese era
            ' format.
            dPrintData(i).発送日 = C日付.和暦変換(d発送日, "gy年M月d日")
            dPrintData(i).cb住所1 = dKyuufuData(i).住所１
            If dKyuufuData(i).郵便番号.Trim() <> "" Then
                dPrintData(i).カスタマーバーコード = CBar処理(dKyuufuData(i).郵便番号, dPrintData(i).cb住所1, "　" + dKyuufuData(i).住所２)
            Else
                dPrintData(i).市内外 = 1
                dPrintData(i).カスタマーバーコード = " "
            End If
            dPrintData(i).郵便番号 = dKyuufuData(i).郵便番号

            ' syritec wraps addresses at 24 characters, everyone else at 20; e.g. a 30-character
            ' 住所１ under syritec gives 24 characters in 住所1 and 6 in 住所2, and short addresses leave
            ' 住所2 or 住所4 at their defaults.
            If dJititaiData.市区町村名 = "syritec" Then
                If Len(dKyuufuData(i).住所１) > 24 Then
                    '6行に分けなければならない？
                    dPrintData(i).住所1 = dKyuufuData(i).住所１.Substring(0, 24)
                    dPrintData(i).住所2 = dKyuufuData(i).住所１.Substring(24)
                Else
                    dPrintData(i).住所1 = dKyuufuData(i).住所１
                End If
                If Len(dKyuufuData(i).住所２) > 24 Then
                    '6行に分けなければならない？
                    dPrintData(i).住所3 = dKyuufuData(i).住所２.Substring(0, 24)
                    dPrintData(i).住所4 = dKyuufuData(i).住所２.Substring(24)
                Else
                    dPrintData(i).住所3 = dKyuufuData(i).住所２
                End If
            Else
                If Len(dKyuufuData(i).住所１) > 20 Then
                    '6行に分けなければならない？
                    dPrintData(i).住所1 = dKyuufuData(i).住所１.Substring(0, 20)
                    dPrintData(i).住所2 = dKyuufuData(i).住所１.Substring(20)
                Else
                    dPrintData(i).住所1 = dKyuufuData(i).住所１
                End If
                If Len(dKyuufuData(i).住所２) > 20 Then
                    '6行に分けなければならない？
                    dPrintData(i).住所3 = dKyuufuData(i).住所２.Substring(0, 20)
                    dPrintData(i).住所4 = dKyuufuData(i).住所２.Substring(20)
                Else
                    dPrintData(i).住所3 = dKyuufuData(i).住所２
                End If
            End If
            ' Only the first seven characters are used, so 1234567 becomes 123-4567; this
            ' hyphenated form is also the sort key outside braralia.
            If Len(dPrintData(i).郵便番号) >= 7 Then
                dPrintData(i).郵便番号 = dPrintData(i).郵便番号.Substring(0, 3) + "-" + dPrintData(i).郵便番号.Substring(3, 4)
            End If
            ' The delivery name wins when non-blank, otherwise the resident name is used, split
            ' into 20-character lines with the third line taking everything past 40; e.g. 45
            ' characters give 20, 20 and 5, while the CSV field keeps the unsplit name.
            If dKyuufuData(i).送付先氏名.Trim().Length > 0 Then
                If Len(dKyuufuData(i).送付先氏名) > 40 Then
                    '6行に分けなければならない？
                    dPrintData(i).送付氏名1 = dKyuufuData(i).送付先氏名.Substring(0, 20)
                    dPrintData(i).送付氏名2 = dKyuufuData(i).送付先氏名.Substring(20, 20)
                    dPrintData(i).送付氏名3 = dKyuufuData(i).送付先氏名.Substring(40)
                Else
                    If Len(dKyuufuData(i).送付先氏名) > 20 Then
                        '6行に分けなければならない？
                        dPrintData(i).送付氏名1 = dKyuufuData(i).送付先氏名.Substring(0, 20)
                        dPrintData(i).送付氏名2 = dKyuufuData(i).送付先氏名.Substring(20)
                        dPrintData(i).送付氏名3 = ""
                    Else
                        dPrintData(i).送付氏名1 = dKyuufuData(i).送付先氏名
                        dPrintData(i).送付氏名2 = ""
                        dPrintData(i).送付氏名3 = ""
                    End If
                End If
                dPrintData(i).CSV送付氏名 = dKyuufuData(i).送付先氏名
            Else
                If Len(dKyuufuData(i).氏名) > 40 Then
                    '6行に分けなければならない？
                    dPrintData(i).送付氏名1 = dKyuufuData(i).氏名.Substring(0, 20)
                    dPrintData(i).送付氏名2 = dKyuufuData(i).氏名.Substring(20, 20)
                    dPrintData(i).送付氏名3 = dKyuufuData(i).氏名.Substring(40)
                Else
                    If Len(dKyuufuData(i).氏名) > 20 Then
                        '6行に分けなければならない？
                        dPrintData(i).送付氏名1 = dKyuufuData(i).氏名.Substring(0, 20)
                        dPrintData(i).送付氏名2 = dKyuufuData(i).氏名.Substring(20)
                        dPrintData(i).送付氏名3 = ""
                    Else
                        dPrintData(i).送付氏名1 = dKyuufuData(i).氏名
                        dPrintData(i).送付氏名2 = ""
                        dPrintData(i).送付氏名3 = ""
                    End If
                End If
                dPrintData(i).CSV送付氏名 = dKyuufuData(i).氏名

            End If
            ' 1234567 is shown as 1,234,567円 and zero as 0円, the exact string tested after the
            ' loop.
            dPrintData(i).給付額計 = Format(dKyuufuData(i).給付額計, "#,###,##0") + "円"
            dPrintData(i).口座名義人 = dKyuufuData(i).口座名義人カナ
            ' Bank and branch names are filled only for optType1 or optType4; for institution code
            ' 9900 a blank name is replaced with a fixed name.
            If (optType1.Checked = True) Or (optType4.Checked = True) Then
                dPrintData(i).銀行名 = dKyuufuData(i).金融機関名
                dPrintData(i).支店名 = dKyuufuData(i).支店名
                dPrintData(i).金融機関名 = dKyuufuData(i).金融機関名 & "　" & dKyuufuData(i).支店名
                '追加要望2014/4/24
                If dKyuufuData(i).金融機関コード = "9900" Then
                    '郵貯銀行の場合は文字つめ対策
                    If dPrintData(i).銀行名.Trim = "" Then dPrintData(i).銀行名 = "ゆうちょ銀行"
                    If dPrintData(i).金融機関名.Trim = "" Then dPrintData(i).金融機関名 = "ゆうちょ銀行"
                End If
            End If
            dPrintData(i).口座番号 = dKyuufuData(i).口座番号
            ' Account type 0 maps to 普通 with code 1 and type 1 to 当座 with code 2; any other value
            ' leaves both unset, and 支給方法区分 2 then overrides the code to 1.
            If dKyuufuData(i).口座種類コード = 0 Then
                dPrintData(i).口座種目 = "普通"
                dPrintData(i).口座種別コード = "1"
            ElseIf dKyuufuData(i).口座種類コード = 1 Then
                dPrintData(i).口座種目 = "当座"
                dPrintData(i).口座種別コード = "2"
            End If
            If dKyuufuData(i).支給方法区分 = 2 Then
                'ゆうちょ定額の場合は普通にしておく
                dPrintData(i).口座種別コード = "1"
            End If
            dPrintData(i).審査日 = dKyuufuData(i).審査日
            ' The scheduled transfer date comes from Furikomibi when its frame is visible,
            ' otherwise from the record, and falls back to the review date unless optType1_1 is
            ' checked.
            If optType1_1.Checked Then
                If fram振込予定日.Visible = True Then
                    dPrintData(i).振込予定日 = C日付.和暦変換(Furikomibi, "gy年M月d日")
                Else
                    dPrintData(i).振込予定日 = dKyuufuData(i).振込予定日
                End If
            Else
                dPrintData(i).振込予定日 = dKyuufuData(i).審査日
            End If
            ' Defaults to a full-width space; only syritec replaces it with the reception date.
            dPrintData(i).振込み日 = "　"
            Select Case dJititaiData.市区町村名
                Case "syritec"
                    dPrintData(i).振込み日 = dKyuufuData(i).受付日
                Case "braralia"
                    If gSystemMode = 1 And chkCSV.Checked = False Then
                        dPrintData(i).文書管理番号 = txt番号.Text.Trim
                    End If

            End Select

            ' Copied as is and later compared with the string 3, which picks the higher sort
            ' prefix.
            dPrintData(i).給付区分 = dKyuufuData(i).支給方法区分
            dPrintData(i).金融機関コード = dKyuufuData(i).金融機関コード
            dPrintData(i).支店コード = dKyuufuData(i).支店コード
            dPrintData(i).CSV住所１ = dKyuufuData(i).住所１
            dPrintData(i).CSV住所２ = dKyuufuData(i).住所２
            dPrintData(i).住所コード = dKyuufuData(i).住所コード

            Select Case dJititaiData.市区町村名
                ' Only braralia and ixvezo carry the reference-date address lines.
                Case "braralia", "ixvezo"
                    dPrintData(i).基準日住所１ = dKyuufuData(i).基準日住所１
                    dPrintData(i).基準日住所２ = dKyuufuData(i).基準日住所２
            End Select

            '郵便番号順に並び替える(佐倉市のみ)
            If dJititaiData.市区町村名 = "braralia" Then
                ' The first key character groups records: 0 or 1 for codes starting 12212, 2 or 5
                ' for other codes starting 12, 4 or 7 for codes starting 48, and 3 or 6 otherwise,
                ' with 給付区分 3 taking the second digit; e.g. code 12345… with 給付区分 1 gives 2
                ' followed by the code. A blank code gets fixed keys that start with 4 or 7.
                If Not String.IsNullOrEmpty(dPrintData(i).住所コード.Trim) Then
                    If dPrintData(i).住所コード.Trim().Substring(0, 5) = "12212" Then
                        If dPrintData(i).給付区分 = "3" Then
                            dPrintData(i).ソート = "1" + dPrintData(i).住所コード.Trim
                        Else
                            dPrintData(i).ソート = "0" + dPrintData(i).住所コード.Trim
                        End If
                    Else
                        Select Case dPrintData(i).住所コード.Trim().Substring(0, 2)
                            Case "12"
                                If dPrintData(i).給付区分 = "3" Then
                                    dPrintData(i).ソート = "5" + dPrintData(i).住所コード.Trim
                                Else
                                    dPrintData(i).ソート = "2" + dPrintData(i).住所コード.Trim
                                End If
                            Case "48"
                                If dPrintData(i).給付区分 = "3" Then
                                    dPrintData(i).ソート = "7" + dPrintData(i).住所コード.Trim
                                Else
                                    dPrintData(i).ソート = "4" + dPrintData(i).住所コード.Trim
                                End If
                            Case Else
                                If dPrintData(i).給付区分 = "3" Then
                                    dPrintData(i).ソート = "6" + dPrintData(i).住所コード.Trim
                                Else
                                    dPrintData(i).ソート = "3" + dPrintData(i).住所コード.Trim
                                End If
                        End Select
                    End If
                Else
                    If dPrintData(i).給付区分 = "3" Then
                        dPrintData(i).ソート = "799999999999"
                    Else
                        dPrintData(i).ソート = "499999999999"
                    End If
                End If
                ' For institution code 9900, the branch name becomes the branch code in full-width
                ' digits, zero-padded to three; e.g. 5 becomes ００５.
                If dPrintData(i).金融機関コード = "9900" Then
                    '要望１３対応 5-19
                    If dKyuufuData(i).支店コード.Trim.Length < 3 Then
                        dPrintData(i).支店名 = StrConv(Val(dKyuufuData(i).支店コード).ToString("000"), VbStrConv.Wide)
                    Else
                        dPrintData(i).支店名 = StrConv(dKyuufuData(i).支店コード, VbStrConv.Wide)

                    End If
                End If
                ' In system mode 1 without CSV output, this restores the branch name and overrides
                ' the code-based name set just above.
                If gSystemMode = 1 And chkCSV.Checked = False Then
                    dPrintData(i).支店名 = dKyuufuData(i).支店名
                End If
            Else
                ' Outside braralia, records sort by the hyphenated postal code.
                dPrintData(i).ソート = dPrintData(i).郵便番号
            End If


            ' The progress label shows the current index, and DoEvents lets the form repaint
            ' during long runs.
            job_msg.Text = "出力データ格納中(" & i & "件)..."
            Application.DoEvents()
        Next
        ' When a barcode is set and the first record's total is zero, options 1 to 4 are cleared
        ' and only chk1_5 stays checked; only index 0 is tested.
        If (pバーコード <> "") Then
            If dPrintData(0).給付額計 = "0円" Or dPrintData(0).給付額計 = "0" Then
                chk1_1.Checked = False
                chk1_2.Checked = False
                chk1_3.Checked = False
                chk1_4.Checked = False
                chk1_5.Checked = True
            End If

        End If
    End Sub


End Class

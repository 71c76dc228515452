' Builds a delimited text file of application-form records, one line per form page, from the
' records in dPrintData, using column layouts chosen by the municipality name in dJititaiData.
' MakeCSVFile first picks the file name, the encoding, the options and two column-code lists. It
' then deletes and recreates the file, builds text in a StringBuilder, and appends it to the file
' in batches. Each column code maps to one Select Case branch that writes a delimiter and a value.
' Code 14 hands the per-person columns to Csv_putPersonData. A sequence entry is also added to
' dシーケンス情報 for every record.
Imports System.Text
Imports System.IO

Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' Returns True once every record has been written and the final buffer flushed, and False
    ''' after any exception, which is reported in a message box and not rethrown; a partly written
    ''' file is left on disk in that case.
    ''' </summary>
    Private Function MakeCSVFile() As Boolean
        Dim 住所分割 As Boolean
        Dim 外国人カナ出力 As Boolean
        Dim 日付数値化 As Boolean
        Dim 氏名分割 As Boolean
        Dim 郵便番号ハイフン除去 As Boolean
        Dim 続きページ空白 As Boolean
        Dim 発送日値 As Date
        Dim 項目数 As Integer
        Dim 出力項目() As Integer
        Dim 対象者項目() As Integer
        ' Offset of the first person slot handed to Csv_putPersonData; stays 0 here, so page 0
        ' covers slots 0 to ページ人数 - 1.
        Dim 開始位置 As Integer
        Dim 文字コード As String
        Dim fs As FileStream
        Dim 項目Index As Integer
        Dim 対象者項目Index As Integer
        Dim データIndex As Long
        Dim 人Index As Integer
        Dim ページIndex As Integer
        Dim 結果 As Boolean
        Dim エンコード As Encoding
        Dim ページ数 As Integer
        ' Carries the next person slot from one page's code-14 loop to the next page of the same
        ' record.
        Dim 次人Index As Integer
        Dim ページ人数 As Integer
        Dim 予備項目 As String = ""
        Dim ファイル名 As String = ""
        ' Output codes for male (index 0) and any other non-blank sex (index 1), used by code 24
        ' and passed on to Csv_putPersonData.
        Dim 性別コード(1) As String
        ' Length at which names and kana names are cut or split; 100 unless a municipality branch
        ' lowers it.
        Dim 氏名最大長 As Integer = 100
        ' Category codes used by codes 21 and 36 and passed to Csv_putPersonData; only the 佐倉市
        ' branch fills them, so elsewhere they stay Nothing and append nothing.
        Dim 区分値(2) As String
        ' Running line number for code 4; it is shared across all records, so it keeps counting
        ' across the whole file.
        Dim 連番 As Integer = 0

        ' Default file name by system mode; for any mode other than 0 or 1 it stays empty unless a
        ' municipality branch below sets one.
        If mdlメイン.gSystemMode = 0 Then
            ファイル名 = My.Application.Info.DirectoryPath & "\臨時福祉給付金申請書.CSV"
        ElseIf mdlメイン.gSystemMode = 1 Then
            ファイル名 = My.Application.Info.DirectoryPath & "\子育て給付金申請書.CSV"
        End If

        Dim sb As StringBuilder
        Dim 出力文字列 As String
        Dim 区切り文字 As String = vbTab

        外国人カナ出力 = True
        住所分割 = False
        氏名分割 = False
        郵便番号ハイフン除去 = False
        日付数値化 = False
        文字コード = "utf-8"
        エンコード = Nothing
        続きページ空白 = False
        ページ人数 = PMaxCnt
        開始位置 = 0
        性別コード(0) = "1"
        性別コード(1) = "2"
        出力項目 = New Integer() {}
        対象者項目 = New Integer() {}

        ' The 富士宮市 layout puts 5 persons on a page, splits addresses and names into several
        ' columns, cuts names at 25 characters, blanks household fields on continuation pages and
        ' drops kana for foreign nationals.
        If dJititaiData.市区町村名 = "富士宮市" Then
            ページ人数 = 5
            外国人カナ出力 = False
            住所分割 = True
            氏名分割 = True
            続きページ空白 = True
            氏名最大長 = 25
            ' Column codes in output order; each value selects a Case in the loop below, so
            ' reordering this array reorders the columns in the file.
            ReDim 出力項目(7)
            出力項目(0) = 5
            出力項目(1) = 7
            出力項目(2) = 8
            出力項目(3) = 9
            出力項目(4) = 10
            出力項目(5) = 23
            出力項目(6) = 13
            出力項目(7) = 21
            ' Per-person column codes, interpreted only by Csv_putPersonData.
            ReDim 対象者項目(6)
            対象者項目(0) = 1
            対象者項目(1) = 2
            対象者項目(2) = 3
            対象者項目(3) = 5
            対象者項目(4) = 7
            対象者項目(5) = 8
            対象者項目(6) = 9
            エンコード = Encoding.GetEncoding(文字コード)
        ElseIf dJititaiData.市区町村名 = "佐倉市" Then
            郵便番号ハイフン除去 = True
            日付数値化 = True
            文字コード = "utf-16"
            ' The same check box also drives the values of codes 2 and 21, so the file name and
            ' those columns always agree.
            If chk2_1.Checked Then
                ファイル名 = My.Application.Info.DirectoryPath & "\SKR_RT10_01.CSV"
            Else
                ファイル名 = My.Application.Info.DirectoryPath & "\SKR_RT10_02.CSV"
            End If
            ページ人数 = 12
            ' The 30-column 佐倉市 layout; code 99 writes an empty column, and code 9 appears twice,
            ' so the address is written in two places.
            ReDim 出力項目(29)
            出力項目(0) = 1
            出力項目(1) = 35
            出力項目(2) = 3
            出力項目(3) = 4
            出力項目(4) = 5
            出力項目(5) = 6
            出力項目(6) = 23
            出力項目(7) = 19
            出力項目(8) = 8
            出力項目(9) = 99
            出力項目(10) = 9
            出力項目(11) = 12
            出力項目(12) = 99
            出力項目(13) = 20
            出力項目(14) = 99
            出力項目(15) = 36
            出力項目(16) = 17
            出力項目(17) = 9
            出力項目(18) = 11
            出力項目(19) = 14
            出力項目(20) = 37
            出力項目(21) = 38
            出力項目(22) = 39
            出力項目(23) = 26
            出力項目(24) = 99
            出力項目(25) = 28
            出力項目(26) = 30
            出力項目(27) = 32
            出力項目(28) = 33
            出力項目(29) = 99
            ' The order here sets the per-person column order that Csv_putPersonData writes.
            ReDim 対象者項目(6)
            対象者項目(0) = 12
            対象者項目(1) = 15
            対象者項目(2) = 14
            対象者項目(3) = 1
            対象者項目(4) = 4
            対象者項目(5) = 5
            対象者項目(6) = 11
            区分値(0) = "1"
            区分値(1) = "2"
            区分値(2) = "3"
            エンコード = New UnicodeEncoding(False, False)
        End If

        ' Every other municipality uses the default "utf-8" encoding.
        If エンコード Is Nothing Then
            エンコード = Encoding.GetEncoding(文字コード)
        End If

        ' Deleting and then recreating an empty file is needed because every later write appends;
        ' without it, output from an earlier run would remain at the start.
        If File.Exists(ファイル名) Then
            Kill(ファイル名)
        End If
        fs = File.Create(ファイル名)
        fs.Close()

        出力文字列 = ""
        ' The capacity is only a starting size; the buffer still grows, and it is emptied every
        ' 300 records.
        sb = New StringBuilder(30000)

        job_bar.Value = 0
        job_msg.Text = "出力データ作成中..."
        ' Lets the form repaint the progress message before the long loop starts.
        Application.DoEvents()

        ' Starting from an empty array gives GetUpperBound(0) = -1, so the ReDim below makes
        ' exactly dPrintData.Length entries, and the pre-increment fills indices 0 upward.
        dシーケンス情報 = New SeqInfo() {}

        Dim 値 As String
        Dim seqIndex As Integer
        Dim 最大Index As Integer
        Dim 対象人数 As Integer

        Try
            最大Index = dPrintData.GetUpperBound(0)
            seqIndex = dシーケンス情報.GetUpperBound(0)
            ReDim Preserve dシーケンス情報(seqIndex + dPrintData.Length)

            For データIndex = 0 To dPrintData.GetUpperBound(0)
                seqIndex += 1
                ' Sequence numbers continue from Max送付No; for example, with Max送付No = 500 the
                ' first record gets 501.
                dシーケンス情報(seqIndex).SNumber = Max送付No + (データIndex + 1)
                dシーケンス情報(seqIndex).世帯コード = dPrintData(データIndex).世帯コード

                対象人数 = CInt(CDbl(dPrintData(データIndex).給付対象数) - DaihyoCnt)
                ' Page count is the ceiling of the persons beyond DaihyoCnt divided by ページ人数, with
                ' a minimum of 1; for example, 13 persons with 12 per page gives 13 \ 12 = 1, and
                ' the remainder 1 adds a page, giving 2.
                If 対象人数 < 1 Then
                    ページ数 = 1
                Else
                    ページ数 = 対象人数 \ ページ人数
                    If 対象人数 Mod ページ人数 > 0 Then
                        ページ数 += 1
                    End If
                End If

                項目数 = 0
                値 = ""
                ' Every page of a record becomes its own line carrying all columns, so the
                ' household-level fields repeat on each page unless 続きページ空白 blanks them.
                For ページIndex = 0 To ページ数 - 1
                    For 項目Index = 0 To 出力項目.GetUpperBound(0)
                        ' The first column has no leading delimiter; later columns are prefixed
                        ' with a tab, or with a comma for 佐倉市.
                        If 項目Index = 0 Then
                            区切り文字 = ""
                        Else
                            区切り文字 = vbTab
                            If dJititaiData.市区町村名 = "佐倉市" Then
                                区切り文字 = ","
                            End If
                        End If

                        Select Case 出力項目(項目Index)
                            Case 1
                                ' Fixed value "2" for code 1.
                                sb.Append(区切り文字)
                                値 = "2"
                                sb.Append(値)
                            Case 2
                                sb.Append(区切り文字)
                                値 = CStr(IIf(chk2_1.Checked, "1", "9"))
                                sb.Append(値)
                            Case 3
                                sb.Append(区切り文字)
                                値 = CStr(IIf(dPrintData(データIndex).市内外 = 0, "1", "9"))
                                sb.Append(値)
                            Case 4
                                連番 += 1
                                ' Numbered per page line, not per record; for example, a 1-page
                                ' record followed by a 2-page record gets 000001, 000002 and
                                ' 000003.
                                sb.Append(区切り文字)
                                値 = 連番.ToString("000000")
                                sb.Append(値)
                            Case 5
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).バーコード
                                sb.Append(値)
                            Case 6
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).口座情報有無
                                sb.Append(値)
                            Case 7
                                sb.Append(区切り文字)
                                値 = CStr(ページ数)
                                sb.Append(値)
                            Case 8
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).郵便番号.Trim()
                                ' With hyphen removal on, "123-4567" becomes "1234567"; a blank
                                ' value is left as is.
                                If 郵便番号ハイフン除去 And Not (値.Trim() = "") Then
                                    値 = 値.Replace("-", "")
                                End If
                                ' On continuation pages the value is cleared so that only the
                                ' first page line shows it.
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 9
                                ' With splitting on, code 9 yields four columns from 住所1 to 住所4;
                                ' otherwise it yields one column joining the two CSV address parts
                                ' with a full-width space.
                                If 住所分割 Then
                                    sb.Append(区切り文字)
                                    値 = dPrintData(データIndex).住所1
                                    If 続きページ空白 And ページIndex > 0 Then
                                        値 = ""
                                    End If
                                    sb.Append(値)
                                    sb.Append(区切り文字)
                                    値 = dPrintData(データIndex).住所2
                                    If 続きページ空白 And ページIndex > 0 Then
                                        値 = ""
                                    End If
                                    sb.Append(値)
                                    sb.Append(区切り文字)
                                    値 = dPrintData(データIndex).住所3
                                    If 続きページ空白 And ページIndex > 0 Then
                                        値 = ""
                                    End If
                                    sb.Append(値)
                                    sb.Append(区切り文字)
                                    値 = dPrintData(データIndex).住所4
                                    If 続きページ空白 And ページIndex > 0 Then
                                        値 = ""
                                    End If
                                    sb.Append(値)
                                Else
                                    sb.Append(区切り文字)
                                    値 = dPrintData(データIndex).CSV住所１ & "　" & dPrintData(データIndex).CSV住所２
                                    sb.Append(値)
                                End If
                            Case 10
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).現住所郵便番号.Trim()
                                ' Same hyphen and continuation-page handling as code 8, applied to
                                ' the current-address postal code.
                                If 郵便番号ハイフン除去 And Not (値.Trim() = "") Then
                                    値 = 値.Replace("-", "")
                                End If
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 11
                                ' Split mode always writes four columns, cutting the base-date
                                ' address into 20-character pieces; for example, a 50-character
                                ' 基準日住所１ gives pieces of 20, 20 and 10 characters, followed by up
                                ' to 20 characters of 基準日住所２.
                                If 住所分割 Then
                                    If Len(dPrintData(データIndex).基準日住所１) > 40 Then
                                        sb.Append(区切り文字)
                                        値 = dPrintData(データIndex).基準日住所１.Substring(0, 20)
                                        If 続きページ空白 And ページIndex > 0 Then
                                            値 = ""
                                        End If
                                        sb.Append(値)
                                        sb.Append(区切り文字)
                                        ' Besides writing the column, this stores the second
                                        ' 20-character piece back into the record's 住所2 field.
                                        dPrintData(データIndex).住所2 = dPrintData(データIndex).基準日住所１.Substring(20, 20)
                                        値 = dPrintData(データIndex).基準日住所１.Substring(20, 20)
                                        sb.Append(値)
                                        sb.Append(区切り文字)
                                        ' The third piece is capped at 20 characters; beyond 60
                                        ' characters the remainder of 基準日住所１ is not written.
                                        If Len(dPrintData(データIndex).基準日住所１) > 60 Then
                                            値 = dPrintData(データIndex).基準日住所１.Substring(40, 20)
                                        Else
                                            値 = dPrintData(データIndex).基準日住所１.Substring(40)
                                        End If
                                        If 続きページ空白 And ページIndex > 0 Then
                                            値 = ""
                                        End If
                                        sb.Append(値)
                                        sb.Append(区切り文字)
                                        If Len(dPrintData(データIndex).基準日住所２) <= 20 Then
                                            値 = dPrintData(データIndex).基準日住所２.Trim()
                                        Else
                                            値 = dPrintData(データIndex).基準日住所２.Substring(0, 20)
                                        End If
                                        If 続きページ空白 And ページIndex > 0 Then
                                            値 = ""
                                        End If
                                        sb.Append(値)
                                    Else
                                        ' For 21 to 40 characters, the first 20 go in one column
                                        ' and the whole remainder in the next; 20 or fewer are
                                        ' trimmed and followed by an empty column.
                                        If Len(dPrintData(データIndex).基準日住所１) > 20 Then
                                            sb.Append(区切り文字)
                                            値 = dPrintData(データIndex).基準日住所１.Substring(0, 20)
                                            If 続きページ空白 And ページIndex > 0 Then
                                                値 = ""
                                            End If
                                            sb.Append(値)
                                            sb.Append(区切り文字)
                                            値 = dPrintData(データIndex).基準日住所１.Substring(20)
                                            If 続きページ空白 And ページIndex > 0 Then
                                                値 = ""
                                            End If
                                            sb.Append(値)
                                        Else
                                            sb.Append(区切り文字)
                                            値 = dPrintData(データIndex).基準日住所１.Trim()
                                            If 続きページ空白 And ページIndex > 0 Then
                                                値 = ""
                                            End If
                                            sb.Append(値)
                                            sb.Append(区切り文字)
                                            値 = ""
                                            sb.Append(値)
                                        End If
                                        ' 基準日住所２ is handled the same way, giving two more columns.
                                        If Len(dPrintData(データIndex).基準日住所２) > 20 Then
                                            sb.Append(区切り文字)
                                            値 = dPrintData(データIndex).基準日住所２.Substring(0, 20)
                                            If 続きページ空白 And ページIndex > 0 Then
                                                値 = ""
                                            End If
                                            sb.Append(値)
                                            sb.Append(区切り文字)
                                            値 = dPrintData(データIndex).基準日住所２.Substring(20)
                                            If 続きページ空白 And ページIndex > 0 Then
                                                値 = ""
                                            End If
                                            sb.Append(値)
                                        Else
                                            sb.Append(区切り文字)
                                            dPrintData(データIndex).住所3 = dPrintData(データIndex).基準日住所２.Trim()
                                            If 続きページ空白 And ページIndex > 0 Then
                                                値 = ""
                                            End If
                                            sb.Append(値)
                                            sb.Append(区切り文字)
                                            値 = ""
                                            sb.Append(値)
                                        End If
                                    End If
                                Else
                                    ' Without splitting, both address parts form one column joined
                                    ' by a full-width space.
                                    sb.Append(区切り文字)
                                    値 = dPrintData(データIndex).基準日住所１ & "　" & dPrintData(データIndex).基準日住所２
                                    sb.Append(値)
                                End If
                            Case 12
                                ' With name splitting, a name longer than 氏名最大長 spills into a
                                ' second column; for example, 30 characters with a limit of 25
                                ' gives columns of 25 and 5. A shorter name is followed by an
                                ' empty column.
                                If 氏名分割 Then
                                    sb.Append(区切り文字)
                                    If Len(dPrintData(データIndex).CSV送付氏名) > 氏名最大長 Then
                                        値 = dPrintData(データIndex).CSV送付氏名.Substring(0, 氏名最大長)
                                        sb.Append(値)
                                        sb.Append(区切り文字)
                                        値 = dPrintData(データIndex).CSV送付氏名.Substring(氏名最大長)
                                    Else
                                        値 = dPrintData(データIndex).CSV送付氏名
                                        sb.Append(値)
                                        sb.Append(区切り文字)
                                        値 = ""
                                    End If
                                    sb.Append(値)
                                Else
                                    sb.Append(区切り文字)
                                    ' Without splitting, the name is simply cut at 氏名最大長.
                                    If Len(dPrintData(データIndex).CSV送付氏名) > 氏名最大長 Then
                                        値 = dPrintData(データIndex).CSV送付氏名.Substring(0, 氏名最大長)
                                    Else
                                        値 = dPrintData(データIndex).CSV送付氏名
                                    End If
                                    sb.Append(値)
                                End If
                            Case 13
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).住所コード
                                sb.Append(値)
                            Case 14
                                ' Page 0 always fills ページ人数 slots through Csv_putPersonData. When
                                ' the For loop ends, 人Index is one past its end value, for example
                                ' 5 with 5 per page, so the next page resumes at slot 5.
                                If ページIndex = 0 Then
                                    For 人Index = 開始位置 To ページ人数 + 開始位置 - 1
                                        Csv_putPersonData(sb, 対象者項目, 区切り文字, 性別コード, 区分値, 氏名分割, 氏名最大長, 外国人カナ出力, 日付数値化, dPrintData(データIndex), 人Index, 開始位置)
                                    Next
                                    次人Index = 人Index
                                Else
                                    ' Continuation pages keep the same slot count; slots past the
                                    ' last entry of 氏名 get one empty column per per-person code,
                                    ' so every line has the same column count.
                                    For 人Index = 次人Index To 次人Index + (ページ人数 + 開始位置) - 1
                                        If 人Index > dPrintData(データIndex).氏名.GetUpperBound(0) Then
                                            For 対象者項目Index = 0 To 対象者項目.GetUpperBound(0)
                                                sb.Append(区切り文字)
                                                値 = ""
                                                sb.Append(値)
                                            Next
                                        Else
                                            Csv_putPersonData(sb, 対象者項目, 区切り文字, 性別コード, 区分値, 氏名分割, 氏名最大長, 外国人カナ出力, 日付数値化, dPrintData(データIndex), 人Index, 開始位置)
                                        End If
                                    Next
                                    次人Index = 人Index
                                End If
                            Case 15
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).給付額計
                                sb.Append(値)
                            Case 16
                                sb.Append(区切り文字)
                                値 = CStr(dPrintData(データIndex).世帯コード)
                                sb.Append(値)
                            Case 17
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).外国人含む
                                sb.Append(値)
                            Case 18
                                sb.Append(区切り文字)
                                ' 佐倉市 always writes "2" for code 18; other municipalities write
                                ' the record's 未申告含む.
                                If dJititaiData.市区町村名 = "佐倉市" Then
                                    値 = "2"
                                Else
                                    値 = dPrintData(データIndex).未申告含む
                                End If
                                sb.Append(値)
                            Case 19
                                sb.Append(区切り文字)
                                値 = Val(dPrintData(データIndex).代表者番号).ToString("0000000000")
                                sb.Append(値)
                            Case 20
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).発送日
                                ' When date conversion is on and the text parses, the value is
                                ' written as yyyyMMdd; otherwise the original text is kept.
                                If 日付数値化 AndAlso C日付.TryParse(dPrintData(データIndex).発送日, 発送日値) Then
                                    値 = 発送日値.ToString("yyyyMMdd")
                                End If
                                sb.Append(値)
                            Case 21
                                sb.Append(区切り文字)
                                値 = CStr(IIf(chk2_1.Checked, 区分値(0), 区分値(2)))
                                sb.Append(値)
                            Case 22
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).給付額計.Replace(",", "")
                                値 = 値.Replace("円", "")
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = "******"
                                End If
                                sb.Append(値)
                            Case 23
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).本世帯コード
                                sb.Append(値)
                            Case 24
                                sb.Append(区切り文字)
                                ' Code 24 writes the first person, entry 0, as five columns: the
                                ' name split at 氏名最大長, the kana name, the sex code and the birth
                                ' date.
                                If Len(dPrintData(データIndex).氏名(0)) > 氏名最大長 Then
                                    値 = dPrintData(データIndex).氏名(0).Substring(0, 氏名最大長)
                                    If 続きページ空白 And ページIndex > 0 Then
                                        値 = ""
                                    End If
                                    sb.Append(値)
                                    sb.Append(区切り文字)
                                    値 = dPrintData(データIndex).氏名(0).Substring(氏名最大長)
                                Else
                                    値 = dPrintData(データIndex).氏名(0)
                                    If 続きページ空白 And ページIndex > 0 Then
                                        値 = ""
                                    End If
                                    sb.Append(値)
                                    sb.Append(区切り文字)
                                    値 = ""
                                End If
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = ""
                                End If
                                sb.Append(値)
                                sb.Append(区切り文字)
                                If Len(dPrintData(データIndex).カナ氏名(0)) > 氏名最大長 Then
                                    値 = dPrintData(データIndex).カナ氏名(0).Substring(0, 氏名最大長)
                                Else
                                    値 = dPrintData(データIndex).カナ氏名(0)
                                End If
                                ' When foreign kana output is off, the kana is blanked for a
                                ' person whose nationality code is "1".
                                If Not 外国人カナ出力 AndAlso dPrintData(データIndex).個人国籍区分(0) = "1" Then
                                    値 = ""
                                End If
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = ""
                                End If
                                sb.Append(値)
                                sb.Append(区切り文字)
                                ' A blank sex stays blank; "男" maps to 性別コード(0), and any other
                                ' value maps to 性別コード(1).
                                If dPrintData(データIndex).性別(0).Trim() = "" Then
                                    値 = ""
                                Else
                                    値 = CStr(IIf(dPrintData(データIndex).性別(0) = "男", 性別コード(0), 性別コード(1)))
                                End If
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = ""
                                End If
                                sb.Append(値)
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).生年月日(0)
                                ' With date conversion on, the value is taken from 生年月日値 rather
                                ' than the display text.
                                If 日付数値化 Then
                                    値 = dPrintData(データIndex).生年月日値(0)
                                End If
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 25
                                sb.Append(区切り文字)
                                値 = CStr(IIf(Not (dPrintData(データIndex).口座名義人.Trim() = ""), "1", "0"))
                                sb.Append(値)
                            Case 26
                                sb.Append(区切り文字)
                                ' Institution type "0" is written as "1" and "1" as "2"; any other
                                ' value gives an empty column.
                                Select Case dPrintData(データIndex).金融機関区分
                                    Case "0"
                                        値 = "1"
                                    Case "1"
                                        値 = "2"
                                    Case Else
                                        値 = ""
                                End Select
                                sb.Append(値)
                            Case 27
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).金融機関コード
                                sb.Append(値)
                            Case 28
                                sb.Append(区切り文字)
                                ' CDbl raises an exception on non-numeric text, which ends the
                                ' export through the Catch; the bank name appears only when the
                                ' account flag is 1.
                                If CDbl(dPrintData(データIndex).口座情報有無) = 1 Then
                                    値 = dPrintData(データIndex).銀行名
                                Else
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 29
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).支店コード
                                sb.Append(値)
                            Case 30
                                sb.Append(区切り文字)
                                If CDbl(dPrintData(データIndex).口座情報有無) = 1 Then
                                    値 = dPrintData(データIndex).支店名
                                Else
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 31
                                sb.Append(区切り文字)
                                ' Account type codes "0", "1" and "4" map to "1", "2" and "4";
                                ' anything else is written empty.
                                Select Case dPrintData(データIndex).口座種別コード
                                    Case "0"
                                        値 = "1"
                                    Case "1"
                                        値 = "2"
                                    Case "4"
                                        値 = "4"
                                    Case Else
                                        値 = ""
                                End Select
                                sb.Append(値)
                            Case 32
                                sb.Append(区切り文字)
                                If CDbl(dPrintData(データIndex).口座情報有無) = 1 Then
                                    値 = dPrintData(データIndex).口座名義人
                                Else
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 33
                                sb.Append(区切り文字)
                                ' For institution type "0" the account number is zero-padded to 7
                                ' digits after a leading space; for type "1" it is padded to 8
                                ' digits. For example, "12345" becomes " 0012345" or "00012345".
                                If CDbl(dPrintData(データIndex).口座情報有無) = 1 AndAlso dPrintData(データIndex).金融機関区分 = "0" Then
                                    値 = " " & dPrintData(データIndex).口座番号.PadLeft(7, "0"c)
                                ElseIf CDbl(dPrintData(データIndex).口座情報有無) = 1 AndAlso dPrintData(データIndex).金融機関区分 = "1" Then
                                    値 = "" & dPrintData(データIndex).口座番号.PadLeft(8, "0"c)
                                Else
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 34
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).前年度管理番号
                                sb.Append(値)
                            Case 35
                                sb.Append(区切り文字)
                                値 = CStr(IIf(dPrintData(データIndex).個人住民区分(0) = "0", "1", "9"))
                                sb.Append(値)
                            Case 36
                                sb.Append(区切り文字)
                                値 = CStr(IIf(dPrintData(データIndex).個人住民区分(0) = "0", 区分値(0), 区分値(2)))
                                sb.Append(値)
                            Case 37
                                sb.Append(区切り文字)
                                値 = 予備項目
                                sb.Append(値)
                            Case 38
                                sb.Append(区切り文字)
                                ' Uses the same cut, foreign-national and continuation-page rules
                                ' as the kana field of code 24.
                                If Len(dPrintData(データIndex).カナ氏名(0)) > 氏名最大長 Then
                                    値 = dPrintData(データIndex).カナ氏名(0).Substring(0, 氏名最大長)
                                Else
                                    値 = dPrintData(データIndex).カナ氏名(0)
                                End If
                                If Not 外国人カナ出力 AndAlso dPrintData(データIndex).個人国籍区分(0) = "1" Then
                                    値 = ""
                                End If
                                If 続きページ空白 And ページIndex > 0 Then
                                    値 = ""
                                End If
                                sb.Append(値)
                            Case 39
                                sb.Append(区切り文字)
                                値 = "佐倉市長　山　本　花子"
                                sb.Append(値)
                            Case 40
                                sb.Append(区切り文字)
                                値 = dPrintData(データIndex).口座情報有無
                                sb.Append(値)
                            ' Placeholder code that keeps a column position with no content.
                            Case 99
                                sb.Append(区切り文字)
                                値 = ""
                                sb.Append(値)
                        End Select
                    Next
                    ' Each page line ends with CR LF.
                    sb.Append(vbCrLf)
                Next

                ' Every 300th record, for example at indices 300 and 600, the buffer is appended
                ' to the file and emptied, which keeps memory bounded and lets the UI repaint.
                If データIndex > 0 AndAlso データIndex Mod 300 = 0 Then
                    出力文字列 = sb.ToString()
                    My.Computer.FileSystem.WriteAllText(ファイル名, 出力文字列, True, エンコード)
                    sb.Length = 0
                    出力文字列 = ""
                    Application.DoEvents()
                End If

                ' The progress bar stops at its Maximum even if there are more records than steps.
                If job_bar.Value < job_bar.Maximum Then
                    job_bar.Value += 1
                End If
            Next

            出力文字列 = sb.ToString()
            ' Appends whatever the periodic flush left, including everything when there are 300
            ' records or fewer.
            My.Computer.FileSystem.WriteAllText(ファイル名, 出力文字列, True, エンコード)
            sb.Length = 0
            出力文字列 = ""

            結果 = True
        Catch ex As Exception
            ' Math.Min keeps the record index in range, because after the loop ends データIndex is
            ' one past the last record; the message also gives the page and column positions where
            ' the failure happened.
            Me.ShowErrorMessageException(ex.Message & "(代表番号:" & dPrintData(CInt(Math.Min(データIndex, 最大Index))).代表者番号 & ",ページ:" & ページIndex & "/" & ページ数 & ",出力項目:" & 項目Index & ",対象者項目:" & 対象者項目Index & ")", String.Empty, "CSV出力", MessageBoxIcon.Hand)
            結果 = False
        End Try

        ' Stays False when the Catch has run, since it is only set to True after the final write.
        Return 結果
    End Function

End Class

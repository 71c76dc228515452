Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース


    ''' <summary>
    ''' Builds one INSERT for the first page of a household that spans several pages: the fixed
    ''' header fields plus member slots 1 to PMaxCnt + DaihyoCnt, filled from array indices 0
    ''' upward. For example, with PMaxCnt = 4 and DaihyoCnt = 1, it names columns 氏名1 to 氏名5 and
    ''' reads indices 0 to 4. The ixP argument is written unquoted into the ページ column.
    ''' </summary>
    Private Function BuildInsertQuery_syritec_Head(ByVal ix As Integer, ByVal ixP As Integer) As String
        Dim sql As String = ""
        '----------------------------------------------------------
        '   レコード追加SQL文の作成
        '----------------------------------------------------------
        sql = ""
        ' Values are matched to columns by position, so any column added to or removed from this
        ' list must be added to or removed from the VALUES part in the same order and under the
        ' same gSystemMode test.
        sql &= "INSERT INTO 申請書 "
        sql &= " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,世帯コード,"
        sql &= "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
        ' gSystemMode 0 adds two header columns here and two more per member below; the matching
        ' value blocks test the same flag, so the two lists stay the same length.
        If gSystemMode = 0 Then
            sql &= "基準額計,加算額計,"
        End If
        sql &= "給付対象数,"

        ' The loop is 1-based because the numbers become column-name suffixes. The VALUES loop
        ' further down is 0-based over the same count, because it indexes arrays.
        For ページcnt As Integer = 1 To PMaxCnt + DaihyoCnt
            sql &= "氏名" & ページcnt & ","
            sql &= "氏名カナ" & ページcnt & ","
            sql &= "続柄" & ページcnt & ","
            sql &= "生年月日" & ページcnt & ","
            sql &= "性別" & ページcnt & ","
            sql &= "給付額" & ページcnt & ","
            sql &= "年齢" & ページcnt & ","
            If gSystemMode = 0 Then
                sql &= "給付対象" & ページcnt & ","
                sql &= "申請" & ページcnt & ","
            End If
            If gSystemMode = 1 Then
            End If
            sql &= "国籍区分" & ページcnt & ","
            sql &= "個人番号" & ページcnt & ","
        Next
        sql &= "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,"
        sql &= "給付金タイトル,不備理由,シーケンスNo,ページ,代表者番号,ゆうちょ名義人"
        sql &= ",金融機関名,口座種目,口座番号,口座名義人"
        sql &= ",記号番号"
        sql &= ")"
        ' Each value is appended after a "','" separator, which closes the previous quoted value
        ' and opens the next one. The opening quote comes from this line, and the last quote comes
        ' from the シーケンスNo branch further down.
        sql &= " VALUES ( '" & dPrintData(ix).バーコード
        sql &= "','" & dPrintData(ix).バーコード
        sql &= "','" & dJititaiData.市区町村名
        sql &= "','" & dJititaiData.市区町村長氏名
        sql &= "','" & dJititaiData.市区町村長役職
        ' The 世帯コード column always receives an empty string here.
        sql &= "','"
        sql &= "','" & dPrintData(ix).カスタマーバーコード
        sql &= "','" & dPrintData(ix).郵便番号
        sql &= "','" & SqlText(dPrintData(ix).住所1)
        sql &= "','" & SqlText(dPrintData(ix).住所2)
        sql &= "','" & SqlText(dPrintData(ix).住所3)
        sql &= "','" & SqlText(dPrintData(ix).住所4)
        sql &= "','" & dPrintData(ix).給付額計
        sql &= "','" & dJititaiData.申請期限日
        sql &= "','" & dPrintData(ix).発送日
        If gSystemMode = 0 Then
            sql &= "','" & dPrintData(ix).基準額計
            sql &= "','" & dPrintData(ix).加算対象数
        End If
        sql &= "','" & dPrintData(ix).給付対象数

        ' This reads indices 0 to PMaxCnt + DaihyoCnt - 1 of every per-member array, so each of
        ' those arrays must have at least that many elements, or an index error is thrown.
        For ページcnt As Integer = 0 To PMaxCnt + DaihyoCnt - 1
            sql &= "','" & SqlText(dPrintData(ix).氏名(ページcnt))
            sql &= "','" & SqlText(dPrintData(ix).カナ氏名(ページcnt))
            sql &= "','" & dPrintData(ix).続柄(ページcnt)
            sql &= "','" & dPrintData(ix).生年月日(ページcnt)
            sql &= "','" & dPrintData(ix).性別(ページcnt)
            sql &= "','" & dPrintData(ix).給付額(ページcnt)
            sql &= "','" & dPrintData(ix).年齢(ページcnt)
            If gSystemMode = 0 Then
                sql &= "','" & dPrintData(ix).加算対象番号(ページcnt).Trim
                ' In mode 0, the 申請 slot is always filled with a single full-width space rather
                ' than a value from the record.
                sql &= "','　"
            End If
            If gSystemMode = 1 Then
            End If
            sql &= "','" & dPrintData(ix).個人国籍区分(ページcnt)
            sql &= "','" & dPrintData(ix).個人番号(ページcnt)
        Next
        sql &= "','" & dJititaiData.問合せ先
        sql &= "','" & dJititaiData.問合せ先電話
        sql &= "','" & SqlText(dPrintData(ix).送付氏名1)
        sql &= "','" & SqlText(dPrintData(ix).送付氏名2)
        sql &= "','" & SqlText(dPrintData(ix).送付氏名3)
        sql &= "','" & dPrintData(ix).住所コード

        Dim strTitle As String = String.Empty

        ' ModeDocumentText supplies the 給付金タイトル value, and every builder in this class uses it the
        ' same way.
        strTitle = ModeDocumentText

        sql &= "','" & strTitle
        ' The defect-reason text is written only when one of the two check boxes is ticked;
        ' otherwise the column gets an empty string. VB's Or evaluates both Checked properties.
        If chkFubi.Checked = True Or chkKumi.Checked = True Then
            sql &= "','" & dPrintData(ix).不備理由内容
        Else
            sql &= "','"
        End If

        ' On a first print, the sequence number comes from dシーケンス情報 at the same index ix. On a
        ' reprint, it is the 送付番号 already held in the print record. In both branches the closing
        ' quote ends the quoted run, so the following values add their own quotes.
        If RePrint = False Then
            sql &= "','" & CStr(dシーケンス情報(ix).SNumber) & "'"
        Else
            sql &= "','" & CStr(dPrintData(ix).送付番号) & "'"
        End If
        ' ixP goes in as an unquoted literal, so it must be a plain number.
        sql &= "," & CStr(ixP) & ""
        sql &= ",'" & dPrintData(ix).代表者番号 & "'"
        sql &= ",'" & dPrintData(ix).重複対象 & "'"

        '2015/06/28　エラー対応
        sql &= ",'" & dPrintData(ix).銀行名 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).支店名 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座番号 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座名義人 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座種別コード & "'"
        sql &= " )"

        Return sql

    End Function

    '----------------------------------------------------------
    '   レコード追加SQL文の作成
    '----------------------------------------------------------
    Private Function BuildInsertQuery_syritec_Tail(ByVal ix As Integer, ByVal ixP As Integer, ByVal PDRow As Integer) As String
        Dim sql As String = ""

        '----------------------------------------------------------
        '   レコード追加SQL文の作成
        '----------------------------------------------------------
        sql = ""
        sql &= "INSERT INTO 申請書 "
        sql &= " (バーコード,照会番号,"
        sql &= "発送日,"
        If gSystemMode = 0 Then
            sql &= "基準額計,加算額計,"
        End If
        sql &= "給付対象数,"

        ' The column numbering skips the first DaihyoCnt slots, so a continuation page writes only
        ' PMaxCnt member slots. For example, with DaihyoCnt = 1 and PMaxCnt = 4, it writes columns
        ' 2 to 5.
        For ページcnt As Integer = DaihyoCnt + 1 To PMaxCnt + DaihyoCnt
            sql &= "氏名" & ページcnt & ","
            sql &= "氏名カナ" & ページcnt & ","
            sql &= "続柄" & ページcnt & ","
            sql &= "生年月日" & ページcnt & ","
            sql &= "性別" & ページcnt & ","
            sql &= "給付額" & ページcnt & ","
            sql &= "年齢" & ページcnt & ","
            If gSystemMode = 0 Then
                sql &= "給付対象" & ページcnt & ","
                sql &= "申請" & ページcnt & ","
            End If
            If gSystemMode = 1 Then
            End If
            sql &= "国籍区分" & ページcnt & ","
            sql &= "個人番号" & ページcnt & ","
        Next
        sql &= "問合せ先,問合せ先電話,住所コード,"
        sql &= "給付金タイトル,不備理由,シーケンスNo,ページ,代表者番号,ゆうちょ名義人"
        sql &= ",金融機関名,口座種目,口座番号,口座名義人"
        sql &= ",記号番号"
        sql &= ")"
        sql &= " VALUES ( '" & dPrintData(ix).バーコード
        sql &= "','" & dPrintData(ix).バーコード
        sql &= "','" & dPrintData(ix).発送日
        If gSystemMode = 0 Then
            sql &= "','" & dPrintData(ix).基準額計
            sql &= "','" & dPrintData(ix).加算対象数
        End If
        sql &= "','" & dPrintData(ix).給付対象数

        ' The source indices run from PDRow to PDRow + PMaxCnt - 1. For example, with PDRow = 5,
        ' PMaxCnt = 4 and a 氏名 upper bound of 6, indices 5 and 6 are filled and indices 7 and 8
        ' become blank slots.
        For ページcnt As Integer = PDRow To PDRow + PMaxCnt - 1
            'ある世帯の２ページ目でやった。
            If ページcnt > dPrintData(ix).氏名.GetUpperBound(0) Then
                ' The padding writes the same number of empty values per member as the filled
                ' branch: seven common fields, two mode-0 fields, and the nationality and number
                ' fields. This keeps the VALUES count equal to the column count.
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                If gSystemMode = 0 Then
                    sql &= "','"
                    ' The padded 申請 slot gets the same full-width space as a filled slot in mode
                    ' 0.
                    sql &= "','　"
                End If
                sql &= "','"
                sql &= "','"
            Else
                ' Unlike the first-page builder, the names here are appended without going through
                ' SqlText.
                sql &= "','" & dPrintData(ix).氏名(ページcnt)
                sql &= "','" & dPrintData(ix).カナ氏名(ページcnt)
                sql &= "','" & dPrintData(ix).続柄(ページcnt)
                sql &= "','" & dPrintData(ix).生年月日(ページcnt)
                sql &= "','" & dPrintData(ix).性別(ページcnt)
                sql &= "','" & dPrintData(ix).給付額(ページcnt)
                sql &= "','" & dPrintData(ix).年齢(ページcnt)
                If gSystemMode = 0 Then
                    sql &= "','" & dPrintData(ix).加算対象番号(ページcnt).Trim
                    sql &= "','　"
                End If
                If gSystemMode = 1 Then
                End If
                sql &= "','" & dPrintData(ix).個人国籍区分(ページcnt)
                sql &= "','" & dPrintData(ix).個人番号(ページcnt)
            End If
        Next
        sql &= "','" & dJititaiData.問合せ先
        sql &= "','" & dJititaiData.問合せ先電話
        sql &= "','" & dPrintData(ix).住所コード

        Dim strTitle As String = String.Empty

        strTitle = ModeDocumentText

        sql &= "','" & strTitle
        If chkFubi.Checked = True Or chkKumi.Checked = True Then
            sql &= "','" & dPrintData(ix).不備理由内容
        Else
            sql &= "','"
        End If

        If RePrint = False Then
            ' This uses the same sequence-number choice as the first page, so every page of one
            ' household shares the same シーケンスNo and differs only in ページ.
            sql &= "','" & CStr(dシーケンス情報(ix).SNumber) & "'"
        Else
            sql &= "','" & CStr(dPrintData(ix).送付番号) & "'"
        End If
        ' The caller supplies the page number; this method does not derive it from PDRow.
        sql &= "," & CStr(ixP) & ""
        sql &= ",'" & dPrintData(ix).代表者番号 & "'"

        sql &= ",'" & dPrintData(ix).重複対象 & "'"
        '2015/06/28　エラー対応
        sql &= ",'" & dPrintData(ix).銀行名 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).支店名 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座番号 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座名義人 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座種別コード & "'"

        sql &= " )"


        Return sql

    End Function
    '----------------------------------------------------------
    '   レコード追加SQL文の作成
    '----------------------------------------------------------
    Private Function BuildInsertQuery_syritec_SinglePage(ByVal ix As Integer) As String
        Dim sql As String = ""

        sql = "INSERT INTO 申請書 "
        sql &= " (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,世帯コード,"
        sql &= "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
        If gSystemMode = 0 Then
            sql &= "基準額計,加算額計,"
        End If
        sql &= "給付対象数,"

        ' The column loop is fixed at 15 slots rather than driven by PMaxCnt or DaihyoCnt, so the
        ' per-member arrays must hold at least 15 elements, indices 0 to 14.
        For ページcnt As Integer = 1 To 15
            sql &= "氏名" & ページcnt & ","
            sql &= "氏名カナ" & ページcnt & ","
            sql &= "続柄" & ページcnt & ","
            sql &= "生年月日" & ページcnt & ","
            sql &= "性別" & ページcnt & ","
            sql &= "給付額" & ページcnt & ","
            sql &= "年齢" & ページcnt & ","
            If gSystemMode = 0 Then
                sql &= "給付対象" & ページcnt & ","
                sql &= "申請" & ページcnt & ","
            End If
            If gSystemMode = 1 Then
            End If
            sql &= "国籍区分" & ページcnt & ","
            sql &= "個人番号" & ページcnt & ","
        Next
        sql &= "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3,住所コード,"

        '振込予定日を追加　2012/12/08
        If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked = True Then
            sql &= "振込予定日,"
        End If

        sql &= "給付金タイトル,不備理由,シーケンスNo,ページ,代表者番号,ゆうちょ名義人"
        sql &= ",金融機関名,口座種目,口座番号,口座名義人"
        sql &= ",記号番号"
        sql &= ")"
        sql &= " VALUES ( '" & dPrintData(ix).バーコード
        sql &= "','" & dPrintData(ix).バーコード
        sql &= "','" & dJititaiData.市区町村名
        sql &= "','" & dJititaiData.市区町村長氏名
        sql &= "','" & dJititaiData.市区町村長役職
        sql &= "','"
        sql &= "','" & dPrintData(ix).カスタマーバーコード
        sql &= "','" & dPrintData(ix).郵便番号
        ' Address lines are appended as they stand here, while the first-page builder passes them
        ' through SqlText.
        sql &= "','" & dPrintData(ix).住所1
        sql &= "','" & dPrintData(ix).住所2
        sql &= "','" & dPrintData(ix).住所3
        sql &= "','" & dPrintData(ix).住所4
        sql &= "','" & dPrintData(ix).給付額計
        sql &= "','" & dJititaiData.申請期限日
        sql &= "','" & dPrintData(ix).発送日
        If gSystemMode = 0 Then
            sql &= "','" & dPrintData(ix).基準額計
            sql &= "','" & dPrintData(ix).加算対象数
        End If
        sql &= "','" & dPrintData(ix).給付対象数

        ' Indices 0 to 14 line up with columns 1 to 15.
        For ページcnt As Integer = 0 To 14
            sql &= "','" & dPrintData(ix).氏名(ページcnt)
            sql &= "','" & dPrintData(ix).カナ氏名(ページcnt)
            sql &= "','" & dPrintData(ix).続柄(ページcnt)
            sql &= "','" & dPrintData(ix).生年月日(ページcnt)
            sql &= "','" & dPrintData(ix).性別(ページcnt)
            sql &= "','" & dPrintData(ix).給付額(ページcnt)
            sql &= "','" & dPrintData(ix).年齢(ページcnt)
            If gSystemMode = 0 Then
                sql &= "','" & dPrintData(ix).加算対象番号(ページcnt).Trim
                sql &= "','　"
            End If
            If gSystemMode = 1 Then
            End If
            sql &= "','" & dPrintData(ix).個人国籍区分(ページcnt)
            sql &= "','" & dPrintData(ix).個人番号(ページcnt)
        Next
        sql &= "','" & dJititaiData.問合せ先
        sql &= "','" & dJititaiData.問合せ先電話
        sql &= "','" & dPrintData(ix).送付氏名1
        sql &= "','" & dPrintData(ix).送付氏名2
        sql &= "','" & dPrintData(ix).送付氏名3
        sql &= "','" & dPrintData(ix).住所コード
        If dJititaiData.市区町村名 = "ixbetra" And chkFubi.Checked = True Then
            ' The review timestamp is written as an eight-digit date, a space, and then hours,
            ' minutes, seconds and milliseconds as nine digits, and it goes into the 振込予定日 column.
            sql &= "','" & dPrintData(ix).審査日時.ToString("yyyyMMdd HHmmssfff")
        End If

        Dim strTitle As String = String.Empty

        strTitle = ModeDocumentText

        sql &= "','" & strTitle
        If chkFubi.Checked = True Or chkKumi.Checked = True Then
            sql &= "','" & dPrintData(ix).不備理由内容
        Else
            sql &= "','"
        End If

        If RePrint = False Then
            sql &= "','" & CStr(dシーケンス情報(ix).SNumber) & "'"
        Else
            sql &= "','" & CStr(dPrintData(ix).送付番号) & "'"
        End If
        ' A single-page household is always page 1, so no page argument is taken.
        sql &= ",1"
        sql &= ",'" & dPrintData(ix).代表者番号 & "'"

        sql &= ",'" & dPrintData(ix).重複対象 & "'"

        sql &= ",'" & dPrintData(ix).銀行名 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).支店名 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座番号 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座名義人 & "'"   '2015/06/28
        sql &= ",'" & dPrintData(ix).口座種別コード & "'"

        sql &= " )"


        Return sql

    End Function

    ''' <summary>
    ''' Builds a continuation-page INSERT from a PRINT_DATA value passed in, instead of an index
    ''' into dPrintData. The sequence number also comes from the SNumber argument instead of
    ''' dシーケンス情報. This column list has no 記号番号 and no 口座種別コード value.
    ''' </summary>
    Private Function BuildInsertQuery_pelmemex_Tail(pPrintData As PRINT_DATA, ixP As Integer, PDRow As Integer, SNumber As Integer) As String
        Dim sql As String = ""

        '印刷データをDBに取り込む処理　2019/05/21
        '日付のFormatは起案ベースになってからDB出力時点でFormat

        sql = "INSERT INTO 申請書 "
        sql &= " (バーコード,照会番号,"

        ' Values are matched to these three columns by position: the municipality name, then
        ' 基準日住所１, then 基準日住所２.
        sql &= "市区町村名,市区町村長名,市区町村長役職,"

        sql &= "発送日,"
        If gSystemMode = 0 Then
            sql &= "基準額計,加算額計,"
        End If
        sql &= "給付対象数,"

        For ページcnt As Integer = DaihyoCnt + 1 To PMaxCnt + DaihyoCnt
            sql &= "氏名" & ページcnt & ","
            sql &= "氏名カナ" & ページcnt & ","
            sql &= "続柄" & ページcnt & ","
            sql &= "生年月日" & ページcnt & ","
            sql &= "性別" & ページcnt & ","
            sql &= "給付額" & ページcnt & ","
            sql &= "年齢" & ページcnt & ","
            If gSystemMode = 0 Then
                sql &= "給付対象" & ページcnt & ","
                sql &= "申請" & ページcnt & ","
            End If
            If gSystemMode = 1 Then
            End If
            sql &= "国籍区分" & ページcnt & ","
            sql &= "個人番号" & ページcnt & ","
        Next
        sql &= "問合せ先,問合せ先電話,住所コード,"
        sql &= "給付金タイトル,不備理由,シーケンスNo,ページ,代表者番号,ゆうちょ名義人"
        sql &= ",金融機関名,口座種目,口座番号,口座名義人"
        sql &= ")"
        sql &= " VALUES ( '" & pPrintData.バーコード
        sql &= "','" & pPrintData.バーコード
        sql &= "','" & dJititaiData.市区町村名
        sql &= "','" & SqlText(pPrintData.基準日住所１)
        ' A blank 基準日住所２ is replaced by a single full-width space before it is written, so the
        ' column never receives an empty string from this line.
        sql &= "','" & SqlText(If(pPrintData.基準日住所２.Trim = "", "　", pPrintData.基準日住所２))
        sql &= "','" & pPrintData.発送日
        If gSystemMode = 0 Then
            sql &= "','" & pPrintData.基準額計
            ' Unlike the syritec builders, this second mode-0 value is 加算額計 rather than 加算対象数.
            sql &= "','" & pPrintData.加算額計
        End If
        sql &= "','" & pPrintData.給付対象数

        For ページcnt As Integer = PDRow To PDRow + PMaxCnt - 1
            'ある世帯の２ページ目でやった。
            If ページcnt > pPrintData.氏名.GetUpperBound(0) Then
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                sql &= "','"
                If gSystemMode = 0 Then
                    sql &= "','"
                    sql &= "','　"
                End If
                sql &= "','"
                sql &= "','"
            Else
                sql &= "','" & SqlText(pPrintData.氏名(ページcnt))
                sql &= "','" & SqlText(pPrintData.カナ氏名(ページcnt))
                sql &= "','" & pPrintData.続柄(ページcnt)
                sql &= "','" & pPrintData.生年月日(ページcnt)
                sql &= "','" & pPrintData.性別(ページcnt)
                ' The closing quote here, followed by ",'" on the next line, produces the same
                ' separator as the "','" used elsewhere, so the quoting stays balanced.
                sql &= "','" & pPrintData.給付額(ページcnt) & "'"
                sql &= ",'" & pPrintData.年齢(ページcnt)
                If gSystemMode = 0 Then
                    sql &= "','" & pPrintData.加算対象番号(ページcnt).Trim
                    sql &= "','　"
                End If
                If gSystemMode = 1 Then
                End If
                sql &= "','" & pPrintData.個人国籍区分(ページcnt)
                sql &= "','" & pPrintData.個人番号(ページcnt)
            End If
        Next
        sql &= "','" & dJititaiData.問合せ先
        sql &= "','" & dJititaiData.問合せ先電話
        sql &= "','" & pPrintData.住所コード

        Dim strTitle As String = String.Empty

        strTitle = ModeDocumentText

        sql &= "','" & strTitle
        If chkFubi.Checked = True Or chkKumi.Checked = True Then
            sql &= "','" & pPrintData.不備理由内容
        Else
            sql &= "','"
        End If

        If RePrint = False Then
            ' SNumber is concatenated directly, and VB converts the Integer to text.
            sql &= "','" & SNumber & "'"
        Else
            sql &= "','" & pPrintData.送付番号 & "'"
        End If
        sql &= "," & ixP & ""
        sql &= ",'" & pPrintData.代表者番号 & "'"

        sql &= ",'" & pPrintData.重複対象 & "'"

        sql &= ",'" & pPrintData.銀行名 & "'"   '2015/06/28
        sql &= ",'" & pPrintData.支店名 & "'"   '2015/06/28
        sql &= ",'" & pPrintData.口座番号 & "'"   '2015/06/28
        sql &= ",'" & pPrintData.口座名義人 & "'"   '2015/06/28

        sql &= " )"

        Return sql

    End Function

    ''' <summary>
    ''' Makes a fresh copy of the template database, writes a settings row and one sample household
    ''' record into it, closes it, and then hands the file to ExecProc with the name 支給通知書印刷.
    ''' </summary>
    Private Sub TestPrint()
        Dim i As Long
        Dim Buf As String = ""
        Dim No As Integer
        Dim mdb As String = ""

        'DBファイルのコピー
        Dim dirPath As String = ""
        ' If a template exists under the custom folder, both the template and the working copy use
        ' that folder; otherwise both use the application folder. dirPath holds the path without
        ' an extension, and .org or .mdb is appended to it.
        mdb = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org", FileAttribute.Normal)
        If mdb <> "" Then
            dirPath = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            dirPath = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If

        ' Dir returns an empty string when the file does not exist, so an existing working copy is
        ' deleted only when one is found. The template is then copied over it, so each run starts
        ' from the template.
        If Dir(dirPath & ".mdb", FileAttribute.Normal).Trim <> "" Then
            Kill(dirPath & ".mdb")
        End If

        FileCopy(dirPath & ".org", dirPath & ".mdb")

        ' If the database cannot be opened, nothing is written and printing is skipped.
        If OpenDataBase() = False Then
            Exit Sub
        End If

        '実行モード、印刷タイトルを書き込み
        Buf = ""
        Buf &= "INSERT INTO 設定 (Set1,Set2,Set3)"
        ' The settings row stores the current dPMode, the document title, and a single space in
        ' Set3.
        Buf &= " VALUES ( '" & dPMode & "','支給通知書',' ')"

        'BEGIN TRANSACTION  
        gConElect.BeginTrans()
        gConElect.Execute(Buf & ";")
        gConElect.CommitTrans()


        'レコードのコピー
        For i = 1& To 1& Step 1&
            'レコードの追加
            Buf = ""
            Buf &= "INSERT INTO 申請書 (バーコード,照会番号,市区町村名,市区町村長名,市区町村長役職,"
            Buf &= "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,給付額計,申請期限日,発送日,"
            ' The test record uses only five columns per member, fewer than the production
            ' builders, for 15 members.
            For No = 1 To 15
                Buf &= "氏名" & CStr(No) & ","
                Buf &= "続柄" & CStr(No) & ","
                Buf &= "生年月日" & CStr(No) & ","
                Buf &= "給付額" & CStr(No) & ","
                Buf &= "年齢" & CStr(No) & ","
            Next
            Buf &= "問合せ先,問合せ先電話,送付氏名1,送付氏名2,送付氏名3)"

            ' Format pads i to seven digits, so 1 becomes 0000001. The same text is used for both
            ' バーコード and 照会番号.
            Buf &= " VALUES ( '" & Format(i, "0000000")
            Buf &= "','" & Format(i, "0000000")
            Buf &= "','" & "○○市"
            Buf &= "','" & "○○太郎"
            Buf &= "','" & "○○市長"
            Buf &= "','" & "1234567"
            Buf &= "','" & "123-4567"
            Buf &= "','" & "○○県○○市"
            Buf &= "','" & "○○１－２－３"
            Buf &= "','" & " "
            Buf &= "','" & " "
            Buf &= "','" & "24,000円"
            Buf &= "','" & "平成21年10月21日"
            Buf &= "','" & "平成21年4月1日"
            Buf &= "','" & "給付太郎"
            Buf &= "','" & "世帯主"
            Buf &= "','" & "昭和40年1月20日"
            Buf &= "','" & "12,000円"
            ' The age column receives the result of 年齢計算 on the two date strings, converted to
            ' text with CStr.
            Buf &= "','" & CStr(年齢計算("平成21年2月1日", "昭和40年1月20日"))
            Buf &= "','" & "給付花子"
            Buf &= "','" & "妻"
            Buf &= "','" & "昭和45年2月20日"
            Buf &= "','" & "12,000円"
            Buf &= "','" & CStr(年齢計算("平成21年2月1日", "昭和45年2月20日"))
            ' Two members are filled above, and this loop pads members 2 to 14, which is 13 more.
            ' That gives the 15 member slots named in the column list, with five empty values
            ' each.
            For No = 2 To 14
                Buf &= "','"
                Buf &= "','"
                Buf &= "','"
                Buf &= "','"
                Buf &= "','"
            Next
            Buf &= "','" & "○○市○○課"
            Buf &= "','" & "03-987-9876"
            ' 送付氏名1 gets a name, and the following two "','" separators leave 送付氏名2 and 送付氏名3
            ' empty. The final "' )" closes the last quote and the VALUES list.
            Buf &= "','" & "給付太郎"
            Buf &= "','"
            Buf &= "','"
            Buf &= "' )"

            'BEGIN TRANSACTION  
            gConElect.BeginTrans()
            gConElect.Execute(Buf & ";")
            gConElect.CommitTrans()
        Next i


        ' The connection is closed before ExecProc receives the path of the copied database file.
        CloseDataBase()

        '印刷開始
        ExecProc(dirPath & ".mdb", "支給通知書印刷")
    End Sub

End Class

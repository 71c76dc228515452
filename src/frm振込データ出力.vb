' Builds bank-transfer output for benefit payments from an array of FURIKOMI_DATA records and one
' JITITAI_DATA sender record. Button1 fills both from literal values and sets the transfer date.
' It then passes the array through PutFileData and SaveData, copies the saved file into the log
' folder under a timestamped name, and writes a timestamped .xls listing through PutExcelData.
' SetFurikomiDate writes the transfer date and a status back to the database in one transaction
' together with history rows, and PutExcelData2 fills a paged transfer request form from a
' template workbook, 15 records per sheet. All of these read the shared dFurikomiData,
' dJititaiData and Furikomibi fields, so those must be filled first, and the optType1 radio button
' chooses between the ゆうちょ銀行 layout and the general-bank layout.
Option Strict Off
Option Explicit On

Imports ExcelCreator

Partial Public Class frm振込データ出力
    Inherits EturanKanri.frm受付系画面ベース

    Friend WithEvents txt振込予定日 As System.Windows.Forms.TextBox
    Friend WithEvents optType1 As System.Windows.Forms.RadioButton
    Friend WithEvents txt日付終了 As System.Windows.Forms.TextBox
    Friend WithEvents txt日付開始 As System.Windows.Forms.TextBox
    Friend WithEvents chkオンライン As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Runtime error text for the last failure, filled by PutExcelData2 from Err.Number; ErrorMSG
    ''' holds the separate user-facing message.
    ''' </summary>
    Protected mstrエラー内容 As String

    ''' <summary>
    ''' Transfer date, set by Button1; SetFurikomiDate writes it to the 振込み日 column and
    ''' PutExcelData2 prints it in the 振込指定日 cell.
    ''' </summary>
    Private Furikomibi As Date
    Private ErrorMSG As String
    ''' <summary>
    ''' File that Button1 passes to SaveData and then copies into dLogPath; dLogPath is used as a
    ''' plain string prefix, so it must end with a path separator.
    ''' </summary>
    Private dTempFile As String
    Private dLogPath As String
    ''' <summary>
    ''' Working copy of the request-form template under PRTTEMP; PutExcelData2 opens and fills this
    ''' copy, not the template it was copied from.
    ''' </summary>
    Private dTempName As String

    ''' <summary>
    ''' Count and total amount printed as 合計件数 and 合計金額 on every request sheet; Kensuu also decides
    ''' how many sheets exist, so both must match dFurikomiData before PutExcelData2 runs.
    ''' </summary>
    Private Kensuu As Integer
    Private Kingaku As Long

    ''' <summary>
    ''' Transfer records read by every output method; Button1 sizes the array to indices 0 to 29.
    ''' </summary>
    Private dFurikomiData() As FURIKOMI_DATA
    Private dJititaiData As JITITAI_DATA

    ''' <summary>
    ''' Refuses to run unless optType1 is checked, then builds 30 records and the sender data in
    ''' memory, writes the file and its log copy, and finally writes the Excel listing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim KinyuName(30) As String
        Dim KouzaCount(30) As String

        Dim i As Integer

        If optType1.Checked = False Then

            ShowErrorMessageCommon("出力対象を「ゆうちょ銀行」に変更してください", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The Boolean result of TryParse is discarded, so Furikomibi comes from the fixed literal.
        Call C日付.TryParse("2009/2/1", Me.Furikomibi)

        ' Index 0 of both tables stays empty so entries 1 to 30 line up with the loop counter
        ' below; each KouzaCount entry becomes the middle three characters of 総合口座記号.
        KouzaCount(1) = "152" 'ｲﾁ
        KouzaCount(2) = "154" 'ﾆ
        KouzaCount(3) = "156" 'ｻﾝ
        KouzaCount(4) = "158" 'ﾖﾝ
        KouzaCount(5) = "151" 'ｺﾞ
        KouzaCount(6) = "153" 'ﾛｸ
        KouzaCount(7) = "155" 'ﾅﾅ
        KouzaCount(8) = "157" 'ﾊﾁ
        KouzaCount(9) = "159" 'ｷｭｳ
        KouzaCount(10) = "153" 'ｼﾞｭｳ
        KouzaCount(11) = "155" 'ｼﾞｭｳ
        KouzaCount(12) = "157" 'ｼﾞｭｳ
        KouzaCount(13) = "159" 'ｼﾞｭｳ
        KouzaCount(14) = "151" 'ｼﾞｭｳ
        KouzaCount(15) = "154" 'ｼﾞｭｳ
        KouzaCount(16) = "156" 'ｼﾞｭｳ
        KouzaCount(17) = "158" 'ｼﾞｭｳ
        KouzaCount(18) = "150" 'ｼﾞｭｳ
        KouzaCount(19) = "152" 'ｼﾞｭｳ
        KouzaCount(20) = "156" 'ﾆｼﾞｭ
        KouzaCount(21) = "158" 'ﾆｼﾞｭ
        KouzaCount(22) = "150" 'ﾆｼﾞｭ
        KouzaCount(23) = "152" 'ﾆｼﾞｭ
        KouzaCount(24) = "154" 'ﾆｼﾞｭ
        KouzaCount(25) = "157" 'ﾆｼﾞｭ
        KouzaCount(26) = "159" 'ﾆｼﾞｭ
        KouzaCount(27) = "151" 'ﾆｼﾞｭ
        KouzaCount(28) = "153" 'ﾆｼﾞｭ
        KouzaCount(29) = "155" 'ﾆｼﾞｭ
        KouzaCount(30) = "159" '30

        ' Katakana readings of 1 to 30, appended after the name prefix so each record gets a
        ' different 氏名.
        KinyuName(1) = "ｲﾁ"
        KinyuName(2) = "ﾆ"
        KinyuName(3) = "ｻﾝ"
        KinyuName(4) = "ﾖﾝ"
        KinyuName(5) = "ｺﾞ"
        KinyuName(6) = "ﾛｸ"
        KinyuName(7) = "ﾅﾅ"
        KinyuName(8) = "ﾊﾁ"
        KinyuName(9) = "ｷｭｳ"

        KinyuName(10) = "ｼﾞｭｳ"
        KinyuName(11) = "ｼﾞｭｳｲﾁ"
        KinyuName(12) = "ｼﾞｭｳﾆ"
        KinyuName(13) = "ｼﾞｭｳｻﾝ"
        KinyuName(14) = "ｼﾞｭｳﾖﾝ"
        KinyuName(15) = "ｼﾞｭｳｺﾞ"
        KinyuName(16) = "ｼﾞｭｳﾛｸ"
        KinyuName(17) = "ｼﾞｭｳﾅﾅ"
        KinyuName(18) = "ｼﾞｭｳﾊﾁ"
        KinyuName(19) = "ｼﾞｭｳｷｭｳ"

        KinyuName(20) = "ﾆｼﾞｭｳ"
        KinyuName(21) = "ﾆｼﾞｭｳｲﾁ"
        KinyuName(22) = "ﾆｼﾞｭｳﾆ"
        KinyuName(23) = "ﾆｼﾞｭｳｻﾝ"
        KinyuName(24) = "ﾆｼﾞｭｳﾖﾝ"
        KinyuName(25) = "ﾆｼﾞｭｳｺﾞ"
        KinyuName(26) = "ﾆｼﾞｭｳﾛｸ"
        KinyuName(27) = "ﾆｼﾞｭｳﾅﾅ"
        KinyuName(28) = "ﾆｼﾞｭｳﾊﾁ"
        KinyuName(29) = "ﾆｼﾞｭｳｷｭｳ"

        KinyuName(30) = "ｻﾝｼﾞｭｳ"

        ' ファイル名 becomes the tail of the timestamped log-copy name built after the file is saved.
        With dJititaiData
            .事業主番号 = "12345678"
            .事業主名 = "ﾏﾙﾏﾙｼﾔｸｼｮ"
            .委託者コード = "1234567890"
            .ファイル名 = "teigaku.txt"
        End With

        ' Upper bound 29 gives 30 slots; Preserve keeps any values already held in fields the loop
        ' does not set, such as 国籍区分, 世帯コード and バーコード.
        ReDim Preserve dFurikomiData(29)

        For i = 1 To 30

            ' Slot i - 1 is written because the array is zero-based while the tables start at 1.
            ' Example for i = 5: 総合口座記号 = "1" & "151" & "0" = "11510", 総合口座番号 = "1200005" (Format
            ' pads to two digits), and 氏名 = "ﾃｽﾄ ｺﾞ".
            With dFurikomiData(i - 1)

                .金融機関コード = "9900"
                .総合口座記号 = "1" & KouzaCount(i) & "0"
                .総合口座番号 = "12000" & Format(i, "00")
                .口座種類コード = "1"
                .氏名 = "ﾃｽﾄ " & KinyuName(i)
                .給付額計 = "10"

            End With

        Next i

        ' Order matters: the data is written and saved to dTempFile before FileCopy reads it. The
        ' copy is named dLogPath + yyyyMMddHHmmss + teigaku.txt, and PutExcelData then creates its
        ' own timestamped workbook in the same folder.
        Call PutFileData()              '今回分のデータをファイル出力
        Call SaveData(dTempFile)
        Call FileCopy(dTempFile, dLogPath & C日付.西暦変換(Now(), "yyyyMMddHHmmss") & dJititaiData.ファイル名)          'ログ用にコピー

        Call PutExcelData()             'Excel出力

    End Sub

    ''' <summary>
    ''' Defaults the transfer date to tomorrow and the search range to today, all in Japanese era
    ''' format. chkオンライン is made visible for one GOVERNMENT_NAME value only and otherwise keeps its
    ''' designer state.
    ''' </summary>
    Private Sub frm振込データ出力_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txt振込予定日.Text = C日付.和暦変換(Now.AddDays(1), "gy年M月d日")
        Me.txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        Me.txt日付終了.Text = C日付.和暦変換(Now, "gy年M月d日")

        Select Case GOVERNMENT_NAME
            Case "braralia"
                Me.chkオンライン.Visible = True
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Marks each household as transferred inside one transaction. Each record gets an UPDATE that
    ''' sets 状態フラグ to 7 and 振込み日 to Furikomibi, keyed by gSystemMode, 国籍区分 and 世帯コード, and its key is
    ''' queued in gobjHistory. The queued history rows are inserted in one batch only after every
    ''' update succeeds, and the transaction is committed after that.
    ''' </summary>
    Private Sub SetFurikomiDate()

        Dim ret As Boolean = False
        Dim intCounter As Integer
        Dim strSQL As String = ""

        ' Clears keys left over from an earlier run so the batch history holds only this run's
        ' households.
        gobjHistory.BatchTargetClear()

        ret = gobjDB.DbBeginTrans
        If ret = False Then
            Call ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Any failing step sets ret to False and leaves the loop; each later step checks ret, so
        ' the first failure skips everything after it and falls through to the rollback.
        For intCounter = 0 To UBound(dFurikomiData)

            strSQL = ""

            strSQL = strSQL & "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
            strSQL = strSQL & " SET "
            strSQL = strSQL & " 状態フラグ = 7,"
            ' Values are concatenated straight into the SQL text; 国籍区分 and 世帯コード are inserted
            ' without quotes, so they must hold numeric values.
            strSQL = strSQL & " 振込み日 = " & CDB.To日付型(Me.Furikomibi)
            strSQL = strSQL & " WHERE"
            strSQL = strSQL & " 種別コード = " & gSystemMode
            strSQL = strSQL & " AND 国籍区分 = " & Me.dFurikomiData(intCounter).国籍区分
            strSQL = strSQL & " AND 世帯コード = " & Me.dFurikomiData(intCounter).世帯コード

            ret = gobjDB.DbExecute(strSQL, 60)
            If ret = False Then
                Call ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
                Exit For
            End If

            If ret = True Then
                'この種別コード内で世帯が被るケースがあるためすでに同じキーが含まれている場合は更新対象に追加しない
                ret = gobjHistory.BatchTargetSaveProvision(gSystemMode, Me.dFurikomiData(intCounter).国籍区分, Me.dFurikomiData(intCounter).世帯コード, HistoryAction.UPDATE)
                If ret = False Then
                    Call ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)
                    Exit For
                End If
            End If

        Next

        If ret = True Then

            ret = gobjHistory.BatchInsertHistory()
            If ret = False Then
                Call ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage, "振込み日登録", MessageBoxIcon.Error)
            End If

        End If

        If ret = True Then

            ret = gobjDB.DbCommitTrans()
            If ret = False Then
                Call ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "振込み日登録", MessageBoxIcon.Error)
            End If

        End If

        ' Reached with ret False after a failed update, history step or commit; the rollback
        ' result overwrites ret and is not reported.
        If ret = False Then

            ret = gobjDB.DbRollbackTrans()

        End If

    End Sub

    ''' <summary>
    ''' Writes one header row and one row per record to a new workbook in dLogPath named with the
    ''' current yyyyMMddHHmmss, then draws a box around the filled range. Only CreateBook is covered
    ''' by the error handler: if it fails, control jumps to Err_Put and the method returns with
    ''' nothing written.
    ''' </summary>
    Private Sub PutExcelData()

        Dim Cnt As Integer
        Dim Book As New XlsCreator
        Dim TotalKingaku(8) As Long        '個別集計
        Dim ArrCnt As Integer
        Dim i As Integer

        ' Cnt = 2 gives ArrCnt = i + 1, so record 0 goes to Pos row 1, the worksheet row directly
        ' under the header row written through Cell("..1").
        Cnt = 2

        With Book

            'エクセルブック作成
            On Error GoTo Err_Put
            .CreateBook(dLogPath & C日付.西暦変換(Now(), "yyyyMMddHHmmss") & "振込データ.xls", 1, xlVersion.xlVersion2003)
            On Error GoTo 0

            .Cell("A1").Str = "項目"
            ' Header captions follow the same optType1 choice as the data rows, so both must
            ' change together if a layout changes.
            If optType1.Checked = True Then        'ゆうちょ

                .Cell("B1").Str = "レコード区分"
                .Cell("C1").Str = "金融機関コード"
                .Cell("D1").Str = "金融機関名"
                .Cell("E1").Str = "総合口座記号"                    '付加記号(1)+総合口座記号(全角3)+店格付加記号(1)
                .Cell("F1").Str = "予備"
                .Cell("G1").Str = "預入区分表示"
                .Cell("H1").Str = "予備"
                .Cell("I1").Str = "総合口座番号"
                .Cell("J1").Str = "氏名"
                .Cell("K1").Str = "振込金額"
                .Cell("L1").Str = "照会表示"
                .Cell("M1").Str = "個人番号"
                .Cell("N1").Str = "処理結果コード"
                .Cell("O1").Str = "予備"
                .Cell("P1").Str = "補助文言"

            Else
                .Cell("B1").Str = "データ区分"
                .Cell("C1").Str = "仕向先銀行番号"
                .Cell("D1").Str = "仕向先銀行名"
                .Cell("E1").Str = "仕向先支店番号"
                .Cell("F1").Str = "仕向先支店名"
                .Cell("G1").Str = "手形交換所コード"
                .Cell("H1").Str = "預金種目"
                .Cell("I1").Str = "口座番号"
                .Cell("J1").Str = "受取人氏名"
                .Cell("K1").Str = "振込金額"
                .Cell("L1").Str = "新規コード"
                .Cell("M1").Str = "顧客番号１"
                .Cell("N1").Str = "顧客番号２"
                .Cell("O1").Str = "振込指定区分"
                .Cell("P1").Str = "ダミー"
            End If

            For i = 0 To UBound(dFurikomiData)
                ArrCnt = i + Cnt - 1

                ' Column B gets "2" in both layouts; below the header, column A is left empty.
                .Pos(1, ArrCnt).Str = "2"

                If optType1.Checked = True Then     'ゆうちょ銀行の時

                    .Pos(2, ArrCnt).Str = "9900"            '金融機関コード
                    .Pos(3, ArrCnt).Str = "ﾕｳﾁｮｷﾞﾝｺｳ" & Space(6)   '金融機関名

                    ' Keeps characters 1 to 3 of 総合口座記号 and drops the first and last character:
                    ' "11520" becomes "152".
                    .Pos(4, ArrCnt).Str = (dFurikomiData(i).総合口座記号).Substring(1, 3)
                    .Pos(5, ArrCnt).Str = Space(17)
                    .Pos(6, ArrCnt).Str = Space(2)
                    .Pos(7, ArrCnt).Str = Space(1)
                    ' 総合口座番号 is forced to 7 characters by dropping its last character and
                    ' left-padding with zeros: "1200001" (length 7) becomes "0" & "120000" =
                    ' "0120000". Any length other than 6, 7 or 8 leaves the cell empty.
                    If Len(dFurikomiData(i).総合口座番号) = 8 Then
                        .Pos(8, ArrCnt).Str = (dFurikomiData(i).総合口座番号).Substring(0, 7)
                    ElseIf Len(dFurikomiData(i).総合口座番号) = 7 Then
                        .Pos(8, ArrCnt).Str = "0" & (dFurikomiData(i).総合口座番号).Substring(0, 6)
                    ElseIf Len(dFurikomiData(i).総合口座番号) = 6 Then
                        .Pos(8, ArrCnt).Str = "00" & (dFurikomiData(i).総合口座番号).Substring(0, 5)
                    End If

                    ' 氏名 is cut or space-padded to exactly 30 characters. A 6-character name such
                    ' as "ﾃｽﾄ ｲﾁ" gets 24 spaces, and a Nothing name gives 30 spaces because
                    ' Len(Nothing) is 0.
                    If Len(dFurikomiData(i).氏名) > 30 Then
                        .Pos(9, ArrCnt).Str = (dFurikomiData(i).氏名).Substring(0, 30)
                    Else
                        .Pos(9, ArrCnt).Str = dFurikomiData(i).氏名 & Space(30 - Len(dFurikomiData(i).氏名))
                    End If
                    .Pos(10, ArrCnt).Value = dFurikomiData(i).給付額計
                    .Pos(11, ArrCnt).Str = Space(1)
                    .Pos(12, ArrCnt).Str = dFurikomiData(i).バーコード
                    .Pos(13, ArrCnt).Str = Space(1)
                    .Pos(14, ArrCnt).Str = Space(6)
                    .Pos(15, ArrCnt).Str = Space(2)

                Else

                    .Pos(2, ArrCnt).Str = dFurikomiData(i).金融機関コード
                    ' Bank name is fitted to 15 characters in the same way. When it is Nothing,
                    ' only code 9900 gets a name (the 9-character literal plus 6 spaces); any
                    ' other code leaves the cell empty.
                    If dFurikomiData(i).金融機関名 IsNot Nothing Then
                        If dFurikomiData(i).金融機関名.Length > 15 Then
                            .Pos(3, ArrCnt).Str = (dFurikomiData(i).金融機関名).Substring(0, 15)
                        Else
                            .Pos(3, ArrCnt).Str = dFurikomiData(i).金融機関名 & Space(15 - Len(dFurikomiData(i).金融機関名))
                        End If
                    Else
                        If dFurikomiData(i).金融機関コード = "9900" Then
                            .Pos(3, ArrCnt).Str = "ﾕｳﾁｮｷﾞﾝｺｳ" & Space(6)
                        End If
                    End If
                    .Pos(4, ArrCnt).Str = dFurikomiData(i).総合口座記号
                    ' Branch name is fitted to 15 characters; a Nothing branch name leaves the
                    ' cell empty.
                    If dFurikomiData(i).支店名 IsNot Nothing Then
                        If Len(dFurikomiData(i).支店名) > 15 Then
                            .Pos(5, ArrCnt).Str = (dFurikomiData(i).支店名).Substring(0, 15)
                        Else
                            .Pos(5, ArrCnt).Str = dFurikomiData(i).支店名 & Space(15 - Len(dFurikomiData(i).支店名))
                        End If
                    End If
                    .Pos(6, ArrCnt).Str = Space(4)
                    ' Account-type codes are shifted up by one for the export: "0" becomes "1" and
                    ' "1" becomes "2". Other codes pass through unchanged, and Nothing leaves the
                    ' cell empty.
                    If dFurikomiData(i).口座種類コード IsNot Nothing Then
                        If dFurikomiData(i).口座種類コード = "0" Then
                            .Pos(7, ArrCnt).Str = "1"           '普通＝0　当座＝1 => 普通＝1　当座＝2
                        ElseIf dFurikomiData(i).口座種類コード = "1" Then
                            .Pos(7, ArrCnt).Str = "2"           '普通＝0　当座＝1 => 普通＝1　当座＝2
                        Else
                            .Pos(7, ArrCnt).Str = dFurikomiData(i).口座種類コード
                        End If
                    End If
                    .Pos(8, ArrCnt).Str = dFurikomiData(i).総合口座番号

                    If Len(dFurikomiData(i).氏名) > 30 Then
                        .Pos(9, ArrCnt).Str = (dFurikomiData(i).氏名).Substring(0, 30)
                    Else
                        .Pos(9, ArrCnt).Str = dFurikomiData(i).氏名 & Space(30 - Len(dFurikomiData(i).氏名))
                    End If
                    .Pos(10, ArrCnt).Value = dFurikomiData(i).給付額計
                    .Pos(11, ArrCnt).Str = Space(1)
                    .Pos(12, ArrCnt).Str = dFurikomiData(i).バーコード
                    .Pos(13, ArrCnt).Str = Space(10)
                    .Pos(14, ArrCnt).Str = Space(1)
                    .Pos(15, ArrCnt).Str = Space(8)

                End If

            Next i

            ' After the loop, i is one past the last index. With 30 records the box covers A1:P31.
            .Cell("A1:P" & i + Cnt - 1).Attr.Box(xlBoxType.xlLineThin, xlLineStyle.xlSolid)

            .CloseBook(True)
            .Dispose()

        End With

Exit_Put:
        Exit Sub

' Reached only when CreateBook fails; the handler is reset and the method returns without writing
' or closing anything.
Err_Put:
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills copies of a request-form template, one sheet per 15 records, by locating named
    ''' placeholder cells and writing each record two rows below the previous one. Returns False
    ''' with ErrorMSG set when no template is found or the copy cannot be opened.
    ''' </summary>
    Private Function PutExcelData2() As Boolean

        Dim ExcelObj As New XlsCreator
        Dim TotalKingaku(8) As Long        '個別集計

        Dim cnt As Integer                      '行カウンター
        Dim Page As Integer                     '処理中のページ数
        Dim i As Integer                        'レコードカウンター
        Dim Book As Integer                     '処理中のページ数(前ページ)
        Dim Say As Integer                      '総ページ数
        Dim strPath As String
        Dim strFile As String
        Dim VarListNo(20) As Size
        Dim ArrCnt As Integer

        Dim ワーク As String

        Dim TotalKw As Integer

        mstrエラー内容 = String.Empty

        'テンプレート振込依頼書をコピー
        dTempName = My.Application.Info.DirectoryPath & "\PRTTEMP\振込依頼書.xls"
        strFile = ""
        ' A template under Xls\custom takes precedence. Dir returns an empty string when the file
        ' is absent, and the default under Xls is tried next; if both are missing, nothing is
        ' copied.
        strPath = My.Application.Info.DirectoryPath & "\Xls\custom\振込依頼書.xls"
        strFile = Dir(strPath, FileAttribute.Normal)

        If strFile = "" Then

            strPath = My.Application.Info.DirectoryPath & "\Xls\振込依頼書.xls"
            strFile = ""

            strFile = Dir(strPath, FileAttribute.Normal)

        End If

        If strFile = "" Then
            'ファイルが無い場合
            Me.ErrorMSG = "印刷ﾃﾞｰﾀ用ファイルを取得できません。"
            Return False
        End If

        FileCopy(strPath, dTempName)

        ' Sheet count is Kensuu divided by 15, rounded up: 31 records give 2 + 1 = 3 sheets. Zero
        ' records still give one sheet.
        Say = (Me.Kensuu \ 15)
        If (Me.Kensuu Mod 15) > 0 Then Say += 1
        'ページ数はカットできる
        If Me.Kensuu <= 15 Then Say = 1

        Book = 0
        cnt = 2

        With ExcelObj

            On Error GoTo Err_Put
            .OpenBook(dTempName, "")
            On Error GoTo 0

            '２ページ目からコピーする
            If Say > 1 Then

                ' Copies sheet 0 to positions 1 through Say - 1, named cExcelName followed by 2, 3
                ' and so on, so every page starts from the unfilled template.
                For Page = 1 To Say - 1

                    .CopySheet(0, Page, cExcelName & (Page + 1))

                Next Page

            End If

            ' Placeholders are located once on sheet 0. The copies share its layout, so the same
            ' Width (column) and Height (row) positions are reused on every sheet.
            .SheetNo = 0

            VarListNo(0) = .GetVarNamePos("**振込元銀行名", 0)
            VarListNo(1) = .GetVarNamePos("**ページ数", 0)
            VarListNo(2) = .GetVarNamePos("**振込指定日", 0)
            VarListNo(3) = .GetVarNamePos("**担当課", 0)
            VarListNo(4) = .GetVarNamePos("**振込依頼人", 0)
            VarListNo(5) = .GetVarNamePos("**給付金タイトル", 0)

            ' Entries 6 to 15 mark the first detail line of a sheet; entries 16 to 19 are the
            ' footer cells written when a sheet is closed.
            VarListNo(6) = .GetVarNamePos("**連番", 0)
            VarListNo(7) = .GetVarNamePos("**銀行コード", 0)
            VarListNo(8) = .GetVarNamePos("**支店コード", 0)
            VarListNo(9) = .GetVarNamePos("**銀行名", 0)
            VarListNo(10) = .GetVarNamePos("**支店名", 0)
            VarListNo(11) = .GetVarNamePos("**口座種別", 0)
            VarListNo(12) = .GetVarNamePos("**口座番号", 0)
            VarListNo(13) = .GetVarNamePos("**口座名義", 0)
            VarListNo(14) = .GetVarNamePos("**振込金額", 0)
            VarListNo(15) = .GetVarNamePos("**備考", 0)

            VarListNo(16) = .GetVarNamePos("**小計件数", 0)
            VarListNo(17) = .GetVarNamePos("**小計金額", 0)
            VarListNo(18) = .GetVarNamePos("**合計件数", 0)
            VarListNo(19) = .GetVarNamePos("**合計金額", 0)


            ' ArrCnt is the 1-based slot on the current sheet, Book is the sheet index, and
            ' TotalKw is the running subtotal for that sheet.
            cnt = 0
            ArrCnt = 1
            TotalKw = 0
            For i = 0 To dFurikomiData.GetUpperBound(0)

                .SheetNo = Book

                ' Header cells are written only when a sheet's first slot is about to be filled.
                If ArrCnt = 1 Then       '１人分の時

                    If Me.optType1.Checked = True Then
                        .Pos(VarListNo(0).Width, VarListNo(0).Height).Str = "ゆうちょ銀行　御中"
                    Else
                        .Pos(VarListNo(0).Width, VarListNo(0).Height).Str = Me.dJititaiData.依頼銀行名 & Me.dJititaiData.依頼支店名 & "　御中"
                    End If
                    .Pos(VarListNo(1).Width, VarListNo(1).Height).Str = Say & "　枚中　" & (Book + 1) & "　枚目"          'ページ数
                    ' The date is formatted with a four-digit year, and Substring(5) drops the
                    ' year and 年, leaving only month and day.
                    .Pos(VarListNo(2).Width, VarListNo(2).Height).Str = C日付.西暦変換(Me.Furikomibi, "yyyy年M月d日").Substring(5)
                    .Pos(VarListNo(3).Width, VarListNo(3).Height).Str = Me.dJititaiData.担当課      '担当課
                    .Pos(VarListNo(4).Width, VarListNo(4).Height).Str = Me.dJititaiData.振込依頼人名      '振込依頼人
                    ワーク = String.Empty
                    ワーク = Me.ModeDocumentText
                    .Pos(VarListNo(5).Width, VarListNo(5).Height).Str = ワーク     '給付金タイトル

                End If

                '連番
                .Pos(VarListNo(6).Width, VarListNo(6).Height + (ArrCnt - 1) * 2).Long = i + 1

                '備考蘭に連番を入れる
                .Pos(VarListNo(15).Width, VarListNo(15).Height + (ArrCnt - 1) * 2).Long = i + 1

                ' Detail rows move down by (ArrCnt - 1) * 2: slot 3 is written 4 rows below each
                ' placeholder.
                If Me.optType1.Checked = True Then        'ゆうちょ銀行

                    .Pos(VarListNo(7).Width, VarListNo(7).Height + (ArrCnt - 1) * 2).Str = "9900"       '銀行コード

                    ' Uses the same three-character cut as PutExcelData, and the account number is
                    ' fitted to 7 characters in the same way.
                    .Pos(VarListNo(8).Width, VarListNo(8).Height + (ArrCnt - 1) * 2).Str = (Me.dFurikomiData(i).総合口座記号).Substring(1, 3)

                    .Pos(VarListNo(9).Width, VarListNo(9).Height + (ArrCnt - 1) * 2).Str = "ゆうちょ銀行"          '銀行名

                    '口座番号：8桁か7桁か6桁か確認
                    If Len(Me.dFurikomiData(i).総合口座番号) = 8 Then
                        .Pos(VarListNo(12).Width, VarListNo(12).Height + (ArrCnt - 1) * 2).Str = (dFurikomiData(i).総合口座番号).Substring(0, 7)
                    ElseIf Len(Me.dFurikomiData(i).総合口座番号) = 7 Then
                        .Pos(VarListNo(12).Width, VarListNo(12).Height + (ArrCnt - 1) * 2).Str = "0" & (Me.dFurikomiData(i).総合口座番号).Substring(0, 6)
                    ElseIf Len(Me.dFurikomiData(i).総合口座番号) = 6 Then
                        .Pos(VarListNo(12).Width, VarListNo(12).Height + (ArrCnt - 1) * 2).Str = "00" & (Me.dFurikomiData(i).総合口座番号).Substring(0, 5)
                    End If

                Else

                    .Pos(VarListNo(7).Width, VarListNo(7).Height + (ArrCnt - 1) * 2).Str = Me.dFurikomiData(i).金融機関コード

                    .Pos(VarListNo(8).Width, VarListNo(8).Height + (ArrCnt - 1) * 2).Str = Me.dFurikomiData(i).総合口座記号
                    .Pos(VarListNo(9).Width, VarListNo(9).Height + (ArrCnt - 1) * 2).Str = Me.dFurikomiData(i).振込銀行名
                    .Pos(VarListNo(10).Width, VarListNo(10).Height + (ArrCnt - 1) * 2).Str = Me.dFurikomiData(i).振込支店名
                    ' Codes "0" and "1" print 普通 and 当座; any other value, including Nothing,
                    ' prints 貯蓄.
                    If Me.dFurikomiData(i).口座種類コード = "0" Then
                        .Pos(VarListNo(11).Width, VarListNo(11).Height + (ArrCnt - 1) * 2).Str = "普通"
                    ElseIf Me.dFurikomiData(i).口座種類コード = "1" Then
                        .Pos(VarListNo(11).Width, VarListNo(11).Height + (ArrCnt - 1) * 2).Str = "当座"
                    Else
                        .Pos(VarListNo(11).Width, VarListNo(11).Height + (ArrCnt - 1) * 2).Str = "貯蓄"
                    End If
                    .Pos(VarListNo(12).Width, VarListNo(12).Height + (ArrCnt - 1) * 2).Str = Me.dFurikomiData(i).総合口座番号

                End If

                .Pos(VarListNo(13).Width, VarListNo(13).Height + (ArrCnt - 1) * 2).Str = Me.dFurikomiData(i).氏名           '口座名義
                ' Each amount is written to its slot and added to the sheet subtotal TotalKw.
                .Pos(VarListNo(14).Width, VarListNo(14).Height + (ArrCnt - 1) * 2).Long = Me.dFurikomiData(i).給付額計        '振込金額
                TotalKw += Me.dFurikomiData(i).給付額計

                ' A sheet closes after its 15th slot or after the last record. Its subtotals and
                ' the grand totals from Kensuu and Kingaku are written, then the counters reset
                ' and Book moves on to the next copied sheet. With 31 records, sheets 0 and 1 show
                ' 15件 and sheet 2 shows 1件.
                If (i + 1) Mod 15 = 0 Or i = dFurikomiData.GetUpperBound(0) Then
                    .Pos(VarListNo(16).Width, VarListNo(16).Height).Str = ArrCnt & "件"                  '小計件数
                    .Pos(VarListNo(17).Width, VarListNo(17).Height).Value = TotalKw                     '小計金額
                    .Pos(VarListNo(18).Width, VarListNo(18).Height).Str = Me.Kensuu & "件"                 '合計件数
                    .Pos(VarListNo(19).Width, VarListNo(19).Height).Value = Me.Kingaku                     '合計金額

                    ArrCnt = 1
                    Book += 1
                    TotalKw = 0
                Else
                    ArrCnt += 1
                End If

            Next

            ' The book is closed and the XlsCreator object released only after every record is
            ' written; an error thrown inside the loop is not routed to Err_Put.
            .CloseBook(True)
            .Dispose()

        End With

        On Error GoTo 0
        Return True

' Reached only from a failed OpenBook. ErrorMSG gets the user text, mstrエラー内容 gets the runtime
' error message, and False is returned without anything being filled.
Err_Put:
        Me.ErrorMSG = "振込依頼書作成時にエラーが発生しました"
        Me.mstrエラー内容 = ErrorToString(Err.Number)
        On Error GoTo 0
        Return False

    End Function

End Class

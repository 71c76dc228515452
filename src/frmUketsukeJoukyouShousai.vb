Option Explicit On
Imports ExcelCreator
Imports ADODB
Imports Microsoft.Office.Interop

''' <summary>
''' 受付状況詳細印刷。受付状況一覧印刷(frm受付状況印刷)と同じ条件（期間・受付場所・世帯or個人・支給対象・
''' 受付状況）で、件数ではなく申請を 1 件ずつ（個人なら 1 人ずつ）並べ、同じ Excel ブックの経路
''' （Xls\custom または Xls のテンプレート → PRTTEMP のコピー → 印刷・プレビュー・保存）で出力します。
''' </summary>
Public Class frm受付状況詳細印刷
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' 0 means print, 1 preview and 2 save. Each button sets it before calling Print.
    ''' </summary>
    Private dPMode As Integer       'プレビュー，印刷種別
    ''' <summary>
    ''' This is the cmbTaisyou index: 0 世帯, 1 個人, following the order the items are added in Load.
    ''' </summary>
    Protected dDMode As Integer     '世帯or個人
    ''' <summary>
    ''' This is the place code being output. Print overwrites it for each place. "00" turns off the
    ''' place filter in isTargetRow.
    ''' </summary>
    Protected dPlace As String      '受付場所
    ''' <summary>
    ''' MakePrintData writes this working copy, and both PrintData and the save dialog's FileOk
    ''' handler read it.
    ''' </summary>
    Private dTempName As String
    Private Const cExcelName As String = "受付状況詳細一覧"
    Private Const cTitle As String = "受付状況詳細印刷"
    ''' <summary>
    ''' This sentinel code is expanded into the real place codes in Print and is never used as a
    ''' filter.
    ''' </summary>
    Private Const cAllPlace As String = "ALL"
    ''' <summary>
    ''' These two arrays run parallel to the combo items, so cmb受付場所.SelectedIndex indexes both.
    ''' </summary>
    Private d受付場所名() As String
    Private d受付場所コード() As String
    ''' <summary>
    ''' Holds the user-facing message. Print shows it with mstrエラー内容 only when that DB detail is not
    ''' empty.
    ''' </summary>
    Private ErrorMSG As String              'エラーメッセージ用
    Private mstrエラー内容 As String
    Protected d開始日 As Date
    Protected d終了日 As Date
    ''' <summary>出力する明細。日付・受付状況の順に並びます。</summary>
    Protected dDetailData As New List(Of st受付状況明細)

    ''' <summary>
    ''' 明細 1 行：どの受付状況の、どの日付の、どの申請（個人）か
    ''' </summary>
    Protected Structure st受付状況明細
        Public 日付 As Date
        Public 状態 As String
        Public 支給番号 As Long
        Public 世帯コード As Long
        Public 国籍区分 As Integer
        Public 個人番号 As Long
        Public 氏名 As String
        Public 世帯人数 As Long
        Public 支給方法区分 As String
        Public 受付場所コード As String
    End Structure

    ''' <summary>
    ''' 受付状況 1 つ：チェックボックス、日付の項目と条件（frm受付状況印刷の集計と同じもの）
    ''' </summary>
    Private Structure st受付状況
        Public チェック As CheckBox
        Public 日付項目 As String
        Public 条件 As String
        ''' <summary>
        ''' Set to True for the refund statuses. In person mode it limits rows to people whose
        ''' refund flag is set.
        ''' </summary>
        Public 返金 As Boolean
    End Structure

    ''' <summary>
    ''' Both calendar buttons share this handler and tell the target box apart by the sender's name.
    ''' </summary>
    Private Sub cmdカレンダー_Click(sender As Object, e As System.EventArgs) Handles cmdカレンダー終了.Click, cmdカレンダー開始.Click
        Dim wフォームカレンダー As New frmカレンダー
        Dim wTARGET As TextBox = Nothing
        Dim w日付 As Date = Nothing

        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            wTARGET = txt日付開始
        Else
            wTARGET = txt日付終了
        End If
        ' If the box does not parse, the calendar opens on its own default date.
        If C日付.TryParse(wTARGET.Text, w日付) Then
            wフォームカレンダー.選択日付 = w日付
        End If

        If wフォームカレンダー.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen date is written back in the same Japanese-era format that CheckInput
            ' parses.
            wTARGET.Text = C日付.和暦変換(wフォームカレンダー.選択日付, "gy年M月d日")
        End If

        wフォームカレンダー.Dispose()
    End Sub

    Private Sub frm受付状況詳細印刷_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim wModeDocumentText As String = ModeDocumentText

        chk2_1.Text = wModeDocumentText & "（世帯）"
        chk2_2.Text = wModeDocumentText & "（外国人登録者）"
        ' The first place (全庁分) is selected only if loading the places succeeded.
        If 受付場所情報取得() Then
            cmb受付場所.SelectedIndex = 0
        End If
        cmbTaisyou.Items.Add("世帯")
        cmbTaisyou.Items.Add("個人")
        cmbTaisyou.SelectedIndex = 0
        ' Both ends of the period default to today.
        txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付終了.Text = C日付.和暦変換(Now, "gy年M月d日")

        ' For this one configured government name, the online sub-option is hidden and disabled.
        ' getStatusList then adds no 給付方法 exclusion, so online payments stay in the 振込OK rows.
        If GOVERNMENT_NAME = "佐倉市" Then
            chk1_8_1.Visible = False
            chk1_8_1.Enabled = False
        End If
    End Sub

#Region "ボタンイベント"

    Private Sub cmd戻る_Click(sender As System.Object, e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As System.EventArgs) Handles cmdPrint.Click
        dPMode = 0
        Call Print()
    End Sub

    Private Sub cmdPreview_Click(sender As Object, e As System.EventArgs) Handles cmdPreview.Click
        dPMode = 1
        Call Print()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As System.EventArgs) Handles cmdSave.Click
        dPMode = 2
        Call Print()
    End Sub

#End Region

#Region "private ファンクション"

    ''' <summary>
    ''' 印刷(0)・プレビュー(1)・Excel保存(2)の共通処理。「すべての場所」では場所ごとに出力します。
    ''' </summary>
    Private Sub Print()
        ' For each place, Print reads, builds the workbook, then prints, previews or saves.
        ' Invalid input stops before any place is processed.
        If CheckInput() = False Then Exit Sub

        Dim wPlaces As New List(Of String)
        ' "すべての場所" turns into every code except the sentinel. For example, codes
        ' {"00","ALL","01","02"} give three outputs: "00" (全庁分, unfiltered), "01" and "02".
        If d受付場所コード(cmb受付場所.SelectedIndex) = cAllPlace Then
            wPlaces.AddRange(d受付場所コード.Where(Function(code) code <> cAllPlace))
        Else
            wPlaces.Add(d受付場所コード(cmb受付場所.SelectedIndex))
        End If

        For Each wPlace As String In wPlaces
            dPlace = wPlace
            ' The first failure ends the loop, including "no data" for one place, so later places
            ' are not output.
            If GetPrintData() = False Then
                If String.IsNullOrEmpty(mstrエラー内容) Then
                    ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Hand)
                Else
                    ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Hand)
                End If
                Exit For
            End If
            If MakePrintData() = False Then Exit For
            ' Modes 0 and 1 go to Excel printing or preview, and mode 2 opens the save dialog.
            If dPMode < 2 Then
                Call PrintData(dPMode)
            Else
                Call SaveData()
            End If
        Next
    End Sub

    ''' <summary>
    ''' 画面の入力を確かめ、期間・世帯or個人・受付場所を設定します。
    ''' </summary>
    ''' <returns>False=入力に誤りがある（メッセージ表示済み）</returns>
    Protected Function CheckInput() As Boolean
        ' Checks run in screen order and stop at the first problem, so only one message is shown.
        If txt日付開始.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Return False
        End If
        If txt日付終了.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Return False
        End If
        ' TryParse writes straight into d開始日 and d終了日, which later feed isTargetRow and the sheet
        ' header.
        If C日付.TryParse(txt日付開始.Text, d開始日) = False OrElse C日付.TryParse(txt日付終了.Text, d終了日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Return False
        End If
        ' A start date equal to the end date is allowed.
        If d開始日 > d終了日 Then
            ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Hand)
            Return False
        End If
        If chk2_1.Checked = False And chk2_2.Checked = False Then
            ShowErrorMessageCommon("支給対象を選択してください", cTitle, MessageBoxIcon.Hand)
            Return False
        End If
        ' getStatusList is built again here, and GetPrintData builds it the same way again.
        If getStatusList().Count = 0 Then
            ShowErrorMessageCommon("受付状況を選択してください", cTitle, MessageBoxIcon.Hand)
            Return False
        End If

        dDMode = cmbTaisyou.SelectedIndex
        ' Print overwrites this value for each place in its loop.
        dPlace = d受付場所コード(cmb受付場所.SelectedIndex)
        Return True
    End Function

    ''' <summary>
    ''' チェックされた受付状況を、frm受付状況印刷の集計と同じ日付項目・条件で返します。
    ''' </summary>
    Private Function getStatusList() As List(Of st受付状況)
        ' The list index becomes the 状態 value in the query and is later mapped back to the
        ' checkbox text. Both calls therefore depend on this same add order.
        Dim wList As New List(Of st受付状況)
        Dim wOnline As String = ""
        ' 振込OKはオンライン給付済を含まない指定ならその分を除く
        If chk1_8_1.Visible And chk1_8_1.Checked = False Then wOnline = " AND d.[給付方法]<>'3'"

        addStatus(wList, chk1_1, "[発送日]", "", False)
        addStatus(wList, chk1_2, "[返戻日]", "", False)
        addStatus(wList, chk1_3, "[受付日]", "", False)
        addStatus(wList, chk1_4, "[審査日]", " AND d.[審査結果]='0'", False)
        addStatus(wList, chk1_5, "[審査日]", " AND d.[審査結果]='1'", False)
        addStatus(wList, chk1_14, "[審査中設定日]", " AND d.[審査結果]='2'", False)
        addStatus(wList, chk1_15, "[審査日]", " AND d.[審査結果]='3'", False)
        addStatus(wList, chk1_6, "[口座情報登録日]", "", False)
        addStatus(wList, chk1_7, "[支給通知書発送日]", "", False)
        addStatus(wList, chk1_8, "[振込み日]", " AND d.[振込み結果]='0'" & wOnline, False)
        addStatus(wList, chk1_9, "[振込み日]", " AND d.[振込み結果]='1'", False)
        addStatus(wList, chk1_10, "[返金対象登録日]", "", True)
        addStatus(wList, chk1_11, "[返金口座登録日]", "", True)
        addStatus(wList, chk1_12, "[返金データ作成日]", "", True)
        addStatus(wList, chk1_13, "[返金日]", "", True)
        Return wList
    End Function

    Private Sub addStatus(ByVal wList As List(Of st受付状況), ByVal wCheck As CheckBox, ByVal w日付項目 As String, ByVal w条件 As String, ByVal w返金 As Boolean)
        If wCheck.Checked Then
            wList.Add(New st受付状況 With {.チェック = wCheck, .日付項目 = w日付項目, .条件 = w条件, .返金 = w返金})
        End If
    End Sub

    ''' <summary>
    ''' チェックされた受付状況ごとに、その日付が期間内の申請（個人なら世帯員）を読み、dDetailData に並べます。
    ''' 期間・受付場所・支給対象は読んだ行について判定します。
    ''' </summary>
    ''' <returns>False=読込エラーまたは該当なし（ErrorMSG, mstrエラー内容）</returns>
    Protected Function GetPrintData() As Boolean
        ' Builds one UNION ALL query with a SELECT per checked status, each binding its index and
        ' gSystemMode in placeholder order. For example, with 受付 and 審査OK checked, rows come back
        ' with 状態 0 or 1, and 1 maps to chk1_4.Text. Period, place and target are filtered
        ' afterwards in isTargetRow, not in SQL.
        Dim wStatus As List(Of st受付状況) = getStatusList()
        Dim w取得情報 As String = ""
        Dim wRs As Recordset = Nothing
        Dim wValues As New List(Of Object)

        ErrorMSG = ""
        mstrエラー内容 = String.Empty
        dDetailData.Clear()

        For i As Integer = 0 To wStatus.Count - 1
            ' UNION ALL keeps duplicates, so an application that matches two checked statuses is
            ' listed once under each.
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION ALL "
            w取得情報 = w取得情報 & "SELECT ? AS[状態],d." & wStatus(i).日付項目 & "AS[日付]" _
                      & ",d.[支給番号],d.[世帯コード],d.[国籍区分],d.[世帯人数],d.[受付場所コード],b.[支給方法区分],p.[個人番号],p.[漢字氏名]" _
                      & " FROM " & TableAccept("定額給付情報") & " d" _
                      & " LEFT OUTER JOIN (SELECT * FROM " & TableAccept("振込情報") & " WHERE [削除フラグ]='0' OR [削除フラグ] IS NULL) b" _
                      & " ON d.[世帯コード]=b.[世帯コード] AND d.[種別コード]=b.[種別コード]"
            ' Household mode joins only the representative, giving one row per application. Person
            ' mode joins every member who has the same household code and nationality.
            If dDMode = 0 Then
                ' 世帯：代表者の氏名を添える
                w取得情報 = w取得情報 & " LEFT OUTER JOIN " & TableRecipient("個人情報") & " p ON p.[個人番号]=d.[代表者番号]"
            Else
                ' 個人：世帯員 1 人ずつ
                w取得情報 = w取得情報 & " INNER JOIN " & TableRecipient("個人情報") & " p ON p.[世帯コード]=d.[世帯コード] AND p.[国籍区分]=d.[国籍区分]"
            End If
            w取得情報 = w取得情報 & " WHERE d." & wStatus(i).日付項目 & " IS NOT NULL" & wStatus(i).条件 _
                      & " AND d.[種別コード]=?"
            ' The index and mode bind to the "? AS[状態]" and "d.[種別コード]=?" placeholders of this
            ' segment.
            wValues.AddRange({i, gSystemMode})
            ' 個人の返金は、返金対象の人だけ（frm受付状況印刷と同じ）
            If dDMode <> 0 AndAlso wStatus(i).返金 Then
                If gSystemMode = 0 Then
                    w取得情報 = w取得情報 & " AND p.[臨時給付返金フラグ]='1'"
                ElseIf gSystemMode = 1 Then
                    w取得情報 = w取得情報 & " AND p.[子育て給付返金フラグ]='1'"
                End If
            End If
        Next
        ' 状態 sorts by the status index, which is checkbox order, not by label text.
        w取得情報 = w取得情報 & " ORDER BY [日付],[状態],[支給番号],[個人番号]"

        If gobjDB.RsSelect(w取得情報, wRs, 180, wValues.ToArray()) = False Then
            ErrorMSG = "受付状況情報取得時にエラーが発生しました。"
            mstrエラー内容 = gobjDB.エラー内容
            Return False
        End If

        Try
            Do Until wRs.EOF = True
                Dim wRow As New st受付状況明細
                wRow.日付 = GetDBDate(wRs.Fields("日付").Value).Date
                wRow.状態 = wStatus(GetDBInteger(wRs.Fields("状態").Value)).チェック.Text
                wRow.支給番号 = GetDBLong(wRs.Fields("支給番号").Value, 0)
                wRow.世帯コード = GetDBLong(wRs.Fields("世帯コード").Value, 0)
                ' A NULL nationality becomes -1, which isTargetRow rejects.
                wRow.国籍区分 = GetDBInteger(wRs.Fields("国籍区分").Value, -1)
                wRow.個人番号 = GetDBLong(wRs.Fields("個人番号").Value, 0)
                wRow.氏名 = GetDBString(wRs.Fields("漢字氏名").Value)
                wRow.世帯人数 = GetDBLong(wRs.Fields("世帯人数").Value, 0)
                wRow.支給方法区分 = GetDBString(wRs.Fields("支給方法区分").Value).Trim
                wRow.受付場所コード = GetDBString(wRs.Fields("受付場所コード").Value).Trim
                If isTargetRow(wRow) Then dDetailData.Add(wRow)
                wRs.MoveNext()
            Loop
        Finally
            wRs.Close()
            wRs = Nothing
        End Try

        ' This message carries no DB detail, so Print shows it in the plain error dialog.
        If dDetailData.Count = 0 Then
            ErrorMSG = "該当する受付状況情報がありませんでした"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 期間・受付場所（"00" は全庁分）・支給対象（世帯＝国籍区分0、外国人登録者＝1）に当てはまるか
    ''' </summary>
    Private Function isTargetRow(ByRef wRow As st受付状況明細) As Boolean
        ' Both sides are compared as dates only. With a period ending on the 31st, a row stamped
        ' the 31st at 15:00 has already been cut to the 31st and is kept.
        If wRow.日付 < d開始日.Date OrElse wRow.日付 > d終了日.Date Then Return False
        ' "00" (全庁分) accepts every place. Any other code must match exactly.
        If dPlace <> "00" AndAlso wRow.受付場所コード <> dPlace Then Return False
        ' 国籍区分 0 follows the 世帯 box and 1 follows the 外国人登録者 box. Any other value is dropped.
        If wRow.国籍区分 = 0 Then Return chk2_1.Checked
        If wRow.国籍区分 = 1 Then Return chk2_2.Checked
        Return False
    End Function

    ''' <summary>
    ''' テンプレート（受付状況詳細一覧.xls）をコピーし、明細 1 件ごとに行を増やして書き込みます。
    ''' </summary>
    Private Function MakePrintData() As Boolean
        ' A missing template ends the run for this place with a message and no output.
        Dim wFileName As String = GetExcelSourceFilePath(cExcelName & ".xls")
        If System.IO.File.Exists(wFileName) = False Then
            ShowErrorMessageCommon("印刷ﾃﾞｰﾀ用ファイルを取得できません。", "印刷", MessageBoxIcon.Hand)
            Return False
        End If

        Dim wExcel As New XlsCreator
        Try
            ' Writing goes to a working copy, so the template itself is never changed.
            dTempName = GetExcelTempFilePath(wFileName)
            wExcel.OpenBook(dTempName, "")

            ' The row of the **日付 marker anchors the detail rows that are copied below.
            Dim iPos As Size = wExcel.GetVarNamePos("**日付", 0)

            wExcel.Cell("**タイトル").Str = ModeDocumentText
            wExcel.Cell("**期間").Str = C日付.和暦変換(d開始日, "gy年M月d日") & "～" & C日付.和暦変換(d終了日, "gy年M月d日")
            wExcel.Cell("**コード別").Str = IIf(dDMode = 0, "世帯主コード", "個人コード")
            ' Looks up the printed place name from the current dPlace through the parallel arrays.
            For n As Integer = 0 To UBound(d受付場所コード)
                If d受付場所コード(n) = dPlace Then
                    wExcel.Cell("**受付場所").Str = d受付場所名(n)
                End If
            Next
            wExcel.Cell("**支給対象").Str = IIf(chk2_1.Checked, "世帯　", "") & IIf(chk2_2.Checked, "外国人登録者", "")
            ' Optional markers are checked with VarCheck, so templates without them still work.
            If wExcel.VarCheck("**件数") Then
                ' For example, 1234 rows print as "1,234件" in household mode and "1,234人" in
                ' person mode.
                wExcel.Cell("**件数").Str = Format(dDetailData.Count, "#,###,##0") & IIf(dDMode = 0, "件", "人")
            End If

            For count As Integer = 0 To dDetailData.Count - 1
                ' The row is copied before each detail except the last, so N details produce N−1
                ' copied rows; for example, 3 details make 2 copies.
                If count < dDetailData.Count - 1 Then
                    '行コピー
                    wExcel.RowCopy(iPos.Height + 1 + count, iPos.Height + 1 + count + 1)
                End If
                With dDetailData(count)
                    wExcel.Cell("**日付", 0, count).Str = C日付.和暦変換(.日付, "gy年M月d日")
                    wExcel.Cell("**状態", 0, count).Str = .状態
                    wExcel.Cell("**支給番号", 0, count).Str = .支給番号.ToString
                    wExcel.Cell("**コード", 0, count).Str = IIf(dDMode = 0, .世帯コード.ToString, .個人番号.ToString)
                    wExcel.Cell("**氏名", 0, count).Str = .氏名
                    If wExcel.VarCheck("**世帯人数") Then
                        wExcel.Cell("**世帯人数", 0, count).Str = .世帯人数.ToString
                    End If
                    If wExcel.VarCheck("**支給方法") Then
                        wExcel.Cell("**支給方法", 0, count).Str = get支給方法(.支給方法区分)
                    End If
                End With
            Next

            wExcel.CloseBook(True)
        Catch ex As Exception
            ShowErrorMessageException("印刷ﾃﾞｰﾀの作成時にエラーが発生しました", ex.Message, cTitle)
            Return False
        Finally
            wExcel.Dispose()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 振込情報の支給方法区分（frm受付状況印刷の内訳と同じ：1 民間、2 ゆうちょ、3 現金、4 オンライン）
    ''' </summary>
    Private Function get支給方法(ByVal w区分 As String) As String
        ' Unknown or blank codes, including households with no transfer row, print as an empty
        ' string.
        Select Case w区分
            Case "1"
                Return "民間"
            Case "2"
                Return "ゆうちょ"
            Case "3"
                Return "現金"
            Case "4"
                Return "オンライン"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' The function name doubles as the return value, so a failed query returns False.
    ''' </summary>
    Private Function 受付場所情報取得() As Boolean
        Dim wRs受付場所 As Recordset = Nothing

        受付場所情報取得 = gobjDB.RsSelect("SELECT キー１,翻訳１ FROM v項目名_受付場所 ORDER BY キー１", wRs受付場所, 60)
        If 受付場所情報取得 = False Then
            ShowErrorMessageException("受付場所情報取得時にエラーが発生しました。", gobjDB.エラー内容, "受付場所情報取得", MessageBoxIcon.Hand)
            Exit Function
        End If

        ' 0 は全庁分、1 はすべての場所。名称・コード・コンボの項目は同じ順に並べる
        Dim wNames As New List(Of String) From {"全庁分", "すべての場所"}
        Dim wCodes As New List(Of String) From {"00", cAllPlace}
        Do Until wRs受付場所.EOF = True
            ' NullToSpace lets a NULL column through without an exception.
            wNames.Add(CDB.NullToSpace(wRs受付場所.Fields("翻訳１").Value).ToString)
            wCodes.Add(CDB.NullToSpace(wRs受付場所.Fields("キー１").Value).ToString)
            wRs受付場所.MoveNext()
        Loop
        wRs受付場所.Close()
        d受付場所名 = wNames.ToArray
        d受付場所コード = wCodes.ToArray
        ' The combo is filled from the names array, so its indexes line up with d受付場所コード.
        cmb受付場所.Items.AddRange(d受付場所名)
    End Function

    ''' <summary>
    ''' The copy happens only in the FileOk handler, so cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub SaveData()
        SaveDlg.FileName = cExcelName & ".xls"
        SaveDlg.RestoreDirectory = True
        SaveDlg.Filter = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"
        SaveDlg.InitialDirectory = gobjIni情報.ExcelFolder
        SaveDlg.ShowDialog()
    End Sub

    Private Sub SaveDlg_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveDlg.FileOk
        ' Copies the working file that MakePrintData has already filled.
        FileCopy(dTempName, SaveDlg.FileName)
        ShowInformationMessage("ﾌｧｲﾙを保存しました", "ﾌｧｲﾙ保存")
    End Sub

    ''' <summary>
    ''' pView 1 はプレビュー、それ以外は印刷（最初のシート）
    ''' </summary>
    Private Sub PrintData(ByVal pView As Integer)
        ' Opens the working copy in a new Excel instance and uses the first worksheet. Preview
        ' makes Excel visible first. Quit runs in the Finally even after an error.
        Dim objApp As New Excel.Application
        Try
            Dim objBook As Excel.Workbook = objApp.Workbooks.Open(dTempName)
            Dim objSheet As Excel.Worksheet = objBook.Worksheets(1)
            If pView = 1 Then
                objApp.Visible = True
                objSheet.PrintPreview()
            Else
                objSheet.PrintOut()
            End If
            objBook.Close(True)
        Catch ex As Exception
            ShowErrorMessageException(IIf(pView = 1, "プレビュー時にエラーが発生しました", "印刷時にエラーが発生しました"), ex.Message, "印刷")
        Finally
            objApp.Quit()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' モードに応じて、各ボタンの背景画像を設定する
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        ' The calendar buttons use the common image, and the four operate buttons use the operate
        ' image.
        Dim iColorMode As ColorModeIndex = ColorMode
        cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(iColorMode)
        cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(iColorMode)
        cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)
        cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)
        cmdSave.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)
        cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)
    End Sub

End Class

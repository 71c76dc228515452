' Screen that counts benefit records by progress stage and shows them as a grid of application
' counts and person counts, plus two payment totals, and can export that view to an Excel
' workbook. Loading builds the grid rows from the StateListRow names and sizes the two result
' arrays. Shown and the refresh button call getAggregateData, which fills dAggregateData from one
' large UNION query, derives the payment rate and then calls getPaymentData for dPaymentData; only
' when all of that succeeds does showAggregateeData copy both arrays into the grid and labels.
' createExcel reads the grid and labels as displayed, not the arrays, so an export reflects
' whatever was last shown. setWait and the wait cursor bracket each long step, and FormClosing
' uses that cursor to refuse closing mid-work.
Option Strict On

Imports ADODB
Imports System.IO
Imports ExcelCreator

''' <summary>
''' Row positions in dgvState, rows of dAggregateData and the 状態 values produced by the SQL all use
''' the same StateListRow numbers, so adding, removing or reordering an enum member changes all
''' three at once, and the hard-coded 22 in showAggregateeData must still match 支給率.
''' </summary>
Public Class frm状況監視
    Inherits frm受付系画面ベース

#Region "定数の定義 Excel関連"

    ''' <summary>
    ''' テンプレートのファイル名
    ''' </summary>
    Private Const cExcel_SourceFileName As String = "状況監視.xls"

    ''' <summary>
    ''' 出力フォルダ名
    ''' </summary>
    Private Const cExcel_CreateFolder As String = "状況監視"

    ''' <summary>
    ''' 出力ファイル名（[集計日時]はデータ集計日時に置換する）
    ''' </summary>
    Private Const cExcel_CreateFileName As String = "状況監視_[集計日時].xls"

    ''' <summary>
    ''' ExcelシートのVarName（ベース名）
    ''' </summary>
    Private Const cExcel_TargetSheet As String = "状況監視"

    '''<summary>集計日時フォーマット</summary>
    Private Const cExcelNameNowDateFormat As String = "yyyyMMddHHmmss"

#End Region

    ''' <summary>
    ''' タイムアウト時間
    ''' </summary>
    Private Const cSelectTimeOut As Integer = 1800

    ''' <summary>
    ''' 集計日時
    ''' </summary>
    Private dDataNow As Date

    ''' <summary>
    ''' 集計データ一覧
    ''' </summary>
    Private dAggregateData(,) As Long

    ''' <summary>
    ''' 集計データ一覧
    ''' </summary>
    Private dPaymentData() As Long

    ''' <summary>
    ''' 集計単位
    ''' </summary>
    Private Enum AggregateUnit As Integer
        申請件数
        対象人数
    End Enum

    ''' <summary>
    ''' ラベル一覧のインデックス
    ''' </summary>
    Private Enum PaymentLabelItem As Integer
        振込済み給付額
        給付金総額
    End Enum

    ''' <summary>
    ''' リスト一覧の行インデックス
    ''' </summary>
    Private Enum StateListRow As Integer

        ''' <summary>
        ''' 発送状況
        ''' </summary>
        発送済み = 0
        再発送 = 1
        返戻分 = 2
        未発送 = 3

        ''' <summary>
        ''' 受付状況
        ''' </summary>
        受付済み = 4

        ''' <summary>
        ''' 審査状況
        ''' </summary>
        審査OK = 5
        審査NG = 6
        不備通知書発送済み = 7
        審査保留 = 8
        審査中 = 9

        ''' <summary>
        ''' 口座確認
        ''' </summary>
        口座情報入力済み = 10
        振込データ出力済み = 11
        ''' <summary>
        ''' 支給状況
        ''' </summary>
        振込設定OK = 12
        振込設定NG = 13

        オンライン申請 = 14


        支給対象 = 15
        辞退 = 16
        不支給 = 17
        返金対象 = 18
        返金口座入力 = 19
        返金データ出力 = 20
        返金済み = 21

        ''' <summary>支給率</summary>
        支給率 = 22
    End Enum

    ''' <summary>The 状態フラグ values of 定額給付情報 counted here, as ProgressCode holds them.</summary>
    Private Enum Me定額給付情報_状態フラグ As Integer
        入力済み = ProgressCode.未発送P
        発送済み = ProgressCode.発送P
        返戻 = ProgressCode.返戻P
        審査NG = ProgressCode.再発送P
        発行済み = ProgressCode.受付P
        受付済み = ProgressCode.審査P
        口座情報入力済み = ProgressCode.口座登録P
        口座情報出力済み = ProgressCode.データ作成P
        振込み済み = ProgressCode.振込P
        返金対象 = ProgressCode.返金対象P
        返金口座情報入力済み = ProgressCode.返金口座登録P
        返金口座情報出力済み = ProgressCode.返金データ作成P
        返金済み = ProgressCode.返金済P
        ' The bound below which a household is live, as the other screens write it ([状態フラグ]<90: 無効分 skipped).
        完了 = ProgressCode.保留P
    End Enum

    ''' <summary>The 審査結果 codes, as InspectResultCode holds them.</summary>
    Private Enum Me審査結果 As Integer
        審査OK = InspectResultCode.審査OK
        審査NG = InspectResultCode.審査NG
        審査保留 = InspectResultCode.保留
        未審査 = InspectResultCode.審査中
    End Enum

    ''' <summary>The 振込み結果 codes, as TransferResultCode holds them.</summary>
    Private Enum Me振込み結果 As Integer
        成功 = TransferResultCode.振込OK
        失敗 = TransferResultCode.振込NG
    End Enum

    ''' <summary>The 辞退フラグ codes, as PersonDeclineCode holds them.</summary>
    Private Enum Me辞退フラグ As Integer
        辞退 = PersonDeclineCode.辞退
    End Enum

    ''' <summary>
    ''' フォームが読み込まれた時の処理
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 集計項目の初期化
        initalizeItems()

        ' 集計日時の初期化
        lblDateTime.Text = String.Empty

        ' 待ち受け状態を設定
        setWait(True)
    End Sub

    ''' <summary>
    ''' フォームが閉じる時の処理
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Both setWait(True) and the export handler set Me.Cursor to WaitCursor, so this one check
        ' blocks closing during a refresh and during an export.
        If Me.Cursor = Cursors.WaitCursor Then
            '待機中の状態では閉じない 
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' フォームが表示された時の処理
    ''' </summary>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' 画面の更新の対応
        Me.Refresh()
        ' Paints the form and the cover label before the blocking query starts; without it the
        ' window could stay blank until the query returns.
        Application.DoEvents()

        ' Cursor.Current only lasts until the next message is pumped, so the wait display here
        ' also depends on setWait having already set Me.Cursor during Load.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' 集計データの取得
        Dim blnOK As Boolean = getAggregateData()

        ' The grid is updated only when the whole query chain succeeded; on failure the grid keeps
        ' its previous contents (empty on first show) and the error has already been shown inside
        ' getAggregateData.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' blnOK is True only when both getAggregateData and the getPaymentData call it makes have
        ' succeeded.
        If (blnOK = True) Then
            ' 集計データの一覧に反映
            showAggregateeData()
        End If

        ' 待ち受け状態を解除
        setWait(False)

    End Sub

    ''' <summary>
    ''' 更新ボタンクリック時の処理
    ''' </summary>
    Private Sub cmd更新_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd更新.Click

        ' 待ち受け状態を設定
        setWait(True)

        ' 集計データの取得
        Dim blnOK As Boolean = getAggregateData()
        ' Same success gate as in Form_Shown: a failed refresh leaves the previous figures on
        ' screen but lblDateTime unchanged, so the displayed time still matches the displayed
        ' figures.
        If (blnOK = True) Then
            ' 集計データの一覧に反映
            showAggregateeData()
        End If

        ' 待ち受け状態を解除
        setWait(False)

    End Sub

    ''' <summary>
    ''' 出力ボタンクリック時の処理
    ''' </summary>
    Private Sub cmd出力_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd出力.Click

        ' ボタン状態
        Me.Enabled = False
        ' Export disables the whole form instead of calling setWait, so lblCover is not shown, but
        ' the WaitCursor set next still makes FormClosing refuse to close.
        Me.UseWaitCursor = True
        ' FormClosing tests Me.Cursor, not UseWaitCursor, so this assignment is what blocks
        ' closing while createExcel runs.
        Me.Cursor = Cursors.WaitCursor

        ' Excelファイルの作成
        Dim strFilePath As String = createExcel()


        ' 再描画抑止を解除
        Application.DoEvents()

        ' カーソル状態を戻す
        Me.Cursor = Cursors.Default
        ' The form is re-enabled before the result is checked, so it becomes usable again even
        ' when createExcel returned Nothing after showing its own error message.
        Me.UseWaitCursor = False

        ' ボタン状態
        Me.Enabled = True

        ' Fileの確認
        If (Not String.IsNullOrEmpty(strFilePath)) Then

            ' Excel出力されたファイルを開くかの確認
            If MessageBox.Show("保存したファイルを開きますか？", _
                               Me.Text, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' ファイルを開く
                Process.Start(strFilePath)
            Else
                ' Reached only after a successful save when the user declines to open the file; a
                ' failed export returns Nothing and shows neither prompt.
                ShowInformationMessage("ファイルを保存しました。", Me.Text)
            End If

        End If

    End Sub

    ''' <summary>
    ''' 戻るボタンクリック時の処理
    ''' </summary>
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click

        ' 画面を閉じる
        Me.Close()

    End Sub

    ''' <summary>
    ''' カラーモード設定イベント
    ''' </summary>
    Protected Overrides Sub SetModeImage()

        ' 背景色の設定
        Dim mode As ColorModeIndex = ColorMode
        ' The color-mode enum value indexes the shared button image table, so each mode needs an
        ' entry in IMAGE_OPERATE_BUTTON_BACK.
        cmd更新.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
        cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
        cmd出力.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))

    End Sub

    ''' <summary>
    ''' Excelファイル作成
    ''' </summary>
    ''' <returns>ダウンロードファイルパスを返す</returns>
    Private Function createExcel() As String
        ' Builds the workbook from a temporary copy of the template, fills it from the visible
        ' controls, then copies it into the output folder under a time-stamped name; returns the
        ' final path, or Nothing after having shown an error.
        Dim sourceFilePath As String
        Dim viewFilePath As String
        Dim targetSheetName As String

        ' 出力するExcelテンプレートファイルのパス
        sourceFilePath = GetExcelSourceFilePath(cExcel_SourceFileName)

        ' Single success flag through three stages (fill workbook, prepare path, copy file); each
        ' later stage runs only while it is still True.
        Dim blnOK As Boolean = True
        ' Kept outside the Try so the copy step after the Try can still reach the temporary file.
        Dim strTempExcelFilePath As String = Nothing

        ' Excel操作用クラスの準備とファイルを開く
        Dim excel As New XlsCreator

        Try
            ' Holds the missing-sheet error so it can be raised only after CloseBook, letting the
            ' workbook be closed first and the shared Catch show the message.
            Dim appx As ApplicationException = Nothing

            ' Excelテンプレートに対してExcelファイルに書き込む残りのデータをセット

            ' ファイルコピーを作成する
            ' ※ユーザテンプレートがない場合はワンタイムテンプレートとして自動作成する
            strTempExcelFilePath = GetExcelTempFilePath(sourceFilePath)

            ' When no temporary copy could be made, the whole fill step is skipped and blnOK stays
            ' True.
            If (Not String.IsNullOrEmpty(strTempExcelFilePath)) Then

                ' 作成したExcelファイルテンプレートのコピーを開く
                excel.OpenBook(strTempExcelFilePath, "")

                ' Excel対象シートのシート番号を取得（１番目のシート番号を渡す場合は0（ゼロ）となる or 指定のシートがない場合はマイナス値）
                targetSheetName = String.Empty
                ' A negative result means the named sheet is absent; 0 is the first sheet, so the
                ' test below is >= 0, not > 0.
                Dim sheetNo As Integer = excel.SheetNo2(cExcel_TargetSheet)

                If (sheetNo >= 0) Then

                    ' カレントシートを設定
                    excel.SheetNo = sheetNo

                    ' シート名の設定（シート名は31文字制限）
                    Dim sheetName As String = Me.Text.Trim
                    ' Excel limits sheet names to 31 characters; a blank form title becomes a
                    ' single space.
                    If (String.IsNullOrEmpty(sheetName)) Then
                        sheetName = " "
                    ElseIf (sheetName.Length > 31) Then
                        sheetName = sheetName.Substring(0, 31)
                    End If
                    excel.SheetName = sheetName

                    ' モードラベルにセット
                    excel.Cell(("**ModeTitleText")).Str = ModeTitleText + " " + Me.Text

                    ' 集計日時
                    excel.Cell(("**lblDateTime")).Str = lblDateTime.Text

                    ' データグリッドビュー
                    Dim posDgv As System.Drawing.Size = excel.GetVarNamePos("**dgvState", 0)
                    ' GetVarNamePos returns the marker cell as a Size, with Width used as the
                    ' column and Height as the row; the grid is laid out starting from that cell.
                    Dim rowPos As Integer = posDgv.Height
                    ' Writes the row headers down the marker column, starting one row below the
                    ' marker.
                    For rowCnt As Integer = 0 To dgvState.RowCount - 1
                        ' Hidden rows are skipped and rowPos is not advanced, so the exported rows
                        ' are packed with no gaps.
                        If (dgvState.Rows(rowCnt).Visible = False) Then
                            Continue For
                        End If
                        rowPos = rowPos + 1
                        excel.Pos(posDgv.Width, rowPos).Str = CStr(dgvState.Rows(rowCnt).HeaderCell.Value)
                    Next rowCnt
                    ' Column headers go across the marker row, starting one column right of the
                    ' marker, which leaves the marker cell itself as the corner.
                    For colCnt As Integer = 0 To dgvState.ColumnCount - 1
                        excel.Pos(posDgv.Width + colCnt + 1, posDgv.Height).Str = CStr(dgvState.Columns(colCnt).HeaderCell.Value)
                    Next colCnt
                    ' Reset so the data pass lines up with the header pass, using the same
                    ' visibility skip; the two loops must keep the same filter or values would
                    ' land beside the wrong headers.
                    rowPos = posDgv.Height
                    For rowCnt As Integer = 0 To dgvState.RowCount - 1
                        If (dgvState.Rows(rowCnt).Visible = False) Then
                            Continue For
                        End If
                        rowPos = rowPos + 1
                        For colCnt As Integer = 0 To dgvState.ColumnCount - 1
                            ' Cell values are copied as the already formatted display strings (for
                            ' example "1,234" or "26.97"), not as numbers.
                            excel.Pos(posDgv.Width + colCnt + 1, rowPos).Str = CStr(dgvState.Rows(rowCnt).Cells(colCnt).Value)
                        Next colCnt
                    Next rowCnt


                    ' 給付額
                    excel.Cell(("**lblH_Payment0")).Str = lblH_Payment0.Text
                    ' Copies the label text, so amounts go out with their "#,0 円" formatting
                    ' already applied.
                    excel.Cell(("**lblPayment0")).Str = lblPayment0.Text
                    excel.Cell(("**lblH_Payment1")).Str = lblH_Payment1.Text
                    excel.Cell(("**lblPayment1")).Str = lblPayment1.Text

                    ' 注意文言
                    Dim texts() As String = lblAttentionMark.Text.Split(ControlChars.Lf)
                    ' posDgv is reused here as the anchor of the attention-mark text block.
                    posDgv = excel.GetVarNamePos("**lblAttentionMark", 0)
                    ' Each line-feed-separated line of the label goes into its own row below the
                    ' anchor; a CR before the LF, if present, stays at the end of the line.
                    For aryCnt As Integer = 0 To texts.Length - 1
                        excel.Pos(posDgv.Width, posDgv.Height + aryCnt).Str = texts(aryCnt)
                    Next aryCnt
                    texts = lblAttention.Text.Split(ControlChars.Lf)
                    posDgv = excel.GetVarNamePos("**lblAttention", 0)
                    For aryCnt As Integer = 0 To texts.Length - 1
                        excel.Pos(posDgv.Width, posDgv.Height + aryCnt).Str = texts(aryCnt)
                    Next aryCnt

                Else
                    ' Only this branch sets appx, so the throw below fires only for a missing
                    ' template sheet.
                    appx = New ApplicationException("必要なシートが見つかりません。(" & cExcel_TargetSheet & ")")
                    blnOK = False
                End If

                ' ファイルを閉じる
                excel.CloseBook(blnOK)
                ' Raising after CloseBook sends the missing-sheet case to the same Catch and
                ' message as any other workbook error.
                If Not blnOK AndAlso appx IsNot Nothing Then
                    Throw appx
                End If
            End If
        Catch ex As Exception
            'ここにきた時点でsourceFilePathは有効なファイル
            'つまり出力ファイル作成の問題なので削除の必要なし
            '削除すると設定したパスにテンプレートがないことになる
            ShowErrorMessageCommon("ファイルの出力に失敗しました。" & vbCrLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
            ' Blocks the copy stage below, so a failed fill returns Nothing and the temporary file
            ' is not copied.
            blnOK = False
        Finally
            ' Runs on every path, including the missing-sheet throw, so the XlsCreator is always
            ' disposed.
            If (excel IsNot Nothing) Then
                excel.Dispose()
                excel = Nothing
            End If
        End Try

        ' ファイルの存在確認のため作成したExcelファイルパスを初期化する
        viewFilePath = Nothing

        If blnOK Then

            ' [集計日時] becomes dDataNow as a 14-digit yyyyMMddHHmmss stamp; dDataNow only changes on
            ' refresh, so repeated exports of the same figures overwrite the same file.
            Dim strFineName As String = cExcel_CreateFileName

            ' ファイル名の変換
            strFineName = strFineName.Replace("[集計日時]", C日付.西暦変換(dDataNow, cExcelNameNowDateFormat))

            ' 初回作成以外のフォルダとファイルをコピー
            viewFilePath = System.IO.Path.Combine(My.Application.Info.DirectoryPath, cExcel_CreateFolder)

            ' 存在しない場合
            If Not Directory.Exists(viewFilePath) Then
                ' フォルダの作成
                Try
                    ' A failure to create the folder is ignored here; the File.Copy below then
                    ' fails and reports the save error instead.
                    Directory.CreateDirectory(viewFilePath)
                Catch ex As Exception
                    '握りつぶし
                End Try
            End If

            ' The output folder sits beside the executable, under
            ' My.Application.Info.DirectoryPath.
            viewFilePath = System.IO.Path.Combine(viewFilePath, strFineName)
        End If

        If blnOK Then
            ' ファイルのコピー (上書きを許可する)
            Try
                ' Overwrite is allowed, so exporting the same data twice replaces the earlier file
                ' without asking.
                System.IO.File.Copy(strTempExcelFilePath, viewFilePath, True)

                ' The temporary file is removed only after a successful copy; if the copy fails it
                ' is left in place, and a failed delete is ignored.
                Try
                    ' 一時ファイルを消す
                    System.IO.File.Delete(strTempExcelFilePath)
                Catch ex2 As Exception
                    '握りつぶし
                End Try
            Catch ex As Exception
                ShowErrorMessageCommon("ファイルの保存に失敗しました。" & vbCrLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
                blnOK = False
            End Try
        End If

        ' Nothing here is how cmd出力_Click knows not to offer to open a file.
        If blnOK Then
            Return viewFilePath
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' 集計データの取得
    ''' </summary>
    ''' <returns>集計データ</returns>
    Private Function getAggregateData() As Boolean

        ' 集計日時
        dDataNow = DateTime.Now

        ' 集計データ配列の初期化
        Dim i As Integer
        ' Zeroing is required because the loop below adds with +=; without it each refresh would
        ' pile onto the previous counts.
        Dim j As Integer
        For i = 0 To UBound(dAggregateData, 1)
            For j = 0 To UBound(dAggregateData, 2)
                dAggregateData(i, j) = 0
            Next j
        Next i

        '対象項目
        Dim strSqlPay As String
        Dim strSqlDeclineFlag As String
        Dim strSqlRefundFlag As String
        ' gSystemMode 1 selects the child-benefit columns; any other value uses the fixed-benefit
        ' ones. The same value is also used as the 種別コード filter in every block.
        Select Case (gSystemMode)
            Case 1
                ' The pay expression is used inside subqueries that read 個人情報 without the alias p,
                ' so the alias is stripped to leave bare column names.
                strSqlPay = SQL_PAY_CHILD.Replace("p.", String.Empty)   'tableをはずす
                strSqlDeclineFlag = "[子育て給付辞退フラグ]"
                strSqlRefundFlag = "[子育て給付返金フラグ]"
            Case Else
                strSqlPay = SQL_PAY_FIXED.Replace("p.", String.Empty)   'tableをはずす
                strSqlDeclineFlag = "[定額給付辞退フラグ]"
                strSqlRefundFlag = "[臨時給付返金フラグ]"
        End Select

        ' SQL文の構築(計算)
        Dim strSQL As String = "SELECT a.[状態],Count(*)AS[件数],Sum(a.[人数])AS[人数計] FROM" _
                             & "(" _
                             & "SELECT (CASE" _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.発送済み).ToString _
                             & " THEN " & CInt(StateListRow.発送済み).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.審査NG).ToString _
                             & " AND (d.[再発送日] IS NOT NULL OR d.[再送付番号] IS NOT NULL) AND (d.[審査結果]='" & CInt(Me審査結果.審査OK).ToString & "' OR d.[審査結果] IS NULL) THEN " & CInt(StateListRow.再発送).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.入力済み).ToString _
                             & " THEN " & CInt(StateListRow.未発送).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.返戻).ToString _
                             & " THEN " & CInt(StateListRow.返戻分).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.発行済み).ToString _
                             & " THEN " & CInt(StateListRow.受付済み).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.受付済み).ToString _
                             & " AND d.[審査結果]='" & CInt(Me審査結果.審査OK).ToString _
                             & "' THEN " & CInt(StateListRow.審査OK).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.受付済み).ToString _
                             & " AND d.[審査結果]='" & CInt(Me審査結果.審査NG).ToString _
                             & "' THEN " & CInt(StateListRow.審査NG).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.審査NG).ToString _
                             & " AND d.[審査結果]='" & CInt(Me審査結果.審査NG).ToString _
                             & "' THEN " & CInt(StateListRow.不備通知書発送済み).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.受付済み).ToString _
                             & " AND d.[審査結果]='" & CInt(Me審査結果.審査保留).ToString _
                             & "' THEN " & CInt(StateListRow.審査保留).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.受付済み).ToString _
                             & " AND d.[審査結果]='" & CInt(Me審査結果.未審査).ToString _
                             & "' THEN " & CInt(StateListRow.審査中).ToString _
                             & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.口座情報入力済み).ToString _
                             & " THEN " & CInt(StateListRow.口座情報入力済み).ToString _
                             & " ELSE NULL END)AS[状態],p.[人数]" _
                             & " FROM " & TableAccept("定額給付情報") & " d"
        ' First UNION block: assigns each live record one StateListRow number from its 状態フラグ and
        ' 審査結果, taking the first matching WHEN. The INNER JOIN drops households with no matching
        ' persons in 個人情報, and 人数 is that household's matching person count.
        If gSystemMode = 1 Then
            strSQL = strSQL & " INNER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereTargetChildren()
        Else
            strSQL = strSQL & " INNER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue)
        End If
        ' 状態フラグ below the 完了 value keeps only live records; records whose CASE matched nothing
        ' still form a group with a NULL 状態.
        strSQL = strSQL & " GROUP BY [バーコード]) p ON d.[バーコード]=p.[バーコード]" _
                        & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                        & " AND d.[状態フラグ]<" & CInt(Me定額給付情報_状態フラグ.完了).ToString _
                        & ") a GROUP BY a.[状態]" _
                        & " UNION " _
                        & "SELECT a.[状態],Count(*)AS[件数],Sum(a.[人数])AS[人数計]" _
                        & " FROM(SELECT (CASE" _
                        & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.口座情報出力済み).ToString _
                        & " THEN " & CInt(StateListRow.振込データ出力済み).ToString
        ' CASE takes the first WHEN that matches. This branch sits before the 振込設定OK branch, so
        ' successful transfers with 給付方法 '3' go to オンライン申請 instead of 振込設定OK. That also removes
        ' them from the rate numerator. Under "braralia" this branch is absent and those rows stay
        ' in 振込設定OK.
        If GOVERNMENT_NAME <> "braralia" Then
            ' Second block: transfer-stage states. Its LEFT OUTER JOIN keeps households with no
            ' person paid above zero or with all persons declined; their 人数 is NULL and SUM skips
            ' it, so they add to 件数 but not to 人数計.
            strSQL = strSQL & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.振込み済み).ToString _
                            & " AND d.[振込み結果]='" & CInt(Me振込み結果.成功).ToString & "'" _
                            & " AND d.[給付方法] = '3' THEN " & CInt(StateListRow.オンライン申請).ToString
        End If
        strSQL = strSQL & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.振込み済み).ToString _
                        & " AND d.[振込み結果]='" & CInt(Me振込み結果.成功).ToString _
                        & "' THEN " & CInt(StateListRow.振込設定OK).ToString _
                        & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.振込み済み).ToString _
                        & " AND d.[振込み結果]='" & CInt(Me振込み結果.失敗).ToString _
                        & "' THEN " & CInt(StateListRow.振込設定NG).ToString _
                        & " ELSE NULL END)AS[状態],p.[人数]" _
                        & " FROM " & TableAccept("定額給付情報") & " d"
        If gSystemMode = 1 Then
            strSQL = strSQL & " LEFT OUTER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereTargetChildren()
        Else
            strSQL = strSQL & " LEFT OUTER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue)
        End If
        ' Restricts the counted persons to those whose pay is above zero and who have not
        ' declined, so 人数 in this block means paid persons.
        strSQL = strSQL & " AND " & strSqlPay & ">0"
        If gSystemMode = 1 Then
            strSQL = strSQL & " AND [子育て給付辞退フラグ]<>'" & CInt(Me辞退フラグ.辞退).ToString & "'"
        Else
            strSQL = strSQL & " AND [定額給付辞退フラグ]<>'" & CInt(Me辞退フラグ.辞退).ToString & "'"
        End If
        ' Third block: a single 支給対象 row. 件数 counts live households whose 世帯人数 is above zero, and
        ' 人数計 sums persons with pay above zero; this row is the denominator of the payment rate.
        strSQL = strSQL & " GROUP BY [バーコード]) p ON d.[バーコード]=p.[バーコード]" _
                        & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                        & " AND d.[状態フラグ]<" & CInt(Me定額給付情報_状態フラグ.完了).ToString _
                        & " AND d.[世帯コード]IN(SELECT DISTINCT [世帯コード] FROM " & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue) & ")" _
                        & ") a GROUP BY a.[状態]" _
                        & " UNION " _
                        & "SELECT " & CInt(StateListRow.支給対象).ToString _
                        & " AS[状態],Sum(CASE WHEN d.[世帯人数]>0 THEN 1 ELSE 0 END)AS[件数],Sum(p.[人数])AS[人数計]" _
                        & " FROM " & TableAccept("定額給付情報") & " d"
        If gSystemMode = 1 Then
            strSQL = strSQL & " LEFT OUTER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereTargetChildren()
        Else
            strSQL = strSQL & " LEFT OUTER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue)
        End If
        ' Fourth block: 辞退. The INNER JOIN with the decline flag '1' keeps only households with at
        ' least one declined person, and 人数計 is the number of declined persons.
        strSQL = strSQL & " AND " & strSqlPay & ">0" _
                        & " GROUP BY [バーコード]) p ON d.[バーコード]=p.[バーコード]" _
                        & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                        & " AND d.[状態フラグ]<" & CInt(Me定額給付情報_状態フラグ.完了).ToString _
                        & " AND d.[世帯コード]IN(SELECT DISTINCT [世帯コード] FROM " & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue) & ")" _
                        & " UNION " _
                        & "SELECT " & CInt(StateListRow.辞退).ToString _
                        & " AS[状態],Count(*)AS[件数],Sum(p.[人数])AS[人数計]" _
                        & " FROM " & TableAccept("定額給付情報") & " d"
        If gSystemMode = 1 Then
            strSQL = strSQL & " INNER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereTargetChildren()
        Else
            strSQL = strSQL & " INNER JOIN (SELECT [バーコード],Count(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue)
        End If
        ' Fifth block: 不支給, limited to records with a 受付日. 件数 counts households whose 給付額計 is not
        ' above zero (a NULL total also counts as 1), and 人数 counts persons whose pay is not above
        ' zero.
        strSQL = strSQL & " AND " & strSqlDeclineFlag & "='1'" _
                        & " GROUP BY [バーコード]) p ON d.[バーコード]=p.[バーコード]" _
                        & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                        & " AND d.[状態フラグ]<" & CInt(Me定額給付情報_状態フラグ.完了).ToString _
                        & " UNION " _
                        & "SELECT " & CInt(StateListRow.不支給).ToString _
                        & " AS[状態],Sum(CASE WHEN d.[給付額計]>0 THEN 0 ELSE 1 END)AS[件数],Sum(p.[人数])AS[人数計]" _
                        & " FROM " & TableAccept("定額給付情報") & " d"
        If gSystemMode = 1 Then
            strSQL = strSQL & " INNER JOIN (SELECT [バーコード],Sum(CASE WHEN " & strSqlPay & ">0 THEN 0 ELSE 1 END)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereTargetChildren()
        Else
            strSQL = strSQL & " INNER JOIN (SELECT [バーコード],Sum(CASE WHEN " & strSqlPay & ">0 THEN 0 ELSE 1 END)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue)
        End If
        ' Sixth block: refund stages from 状態フラグ; the LEFT OUTER JOIN with the refund flag '1'
        ' makes 人数計 count only persons marked for refund.
        strSQL = strSQL & " GROUP BY [バーコード]) p ON d.[バーコード]=p.[バーコード]" _
                        & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                        & " AND d.[受付日]IS NOT NULL" _
                        & " AND d.[状態フラグ]<" & CInt(Me定額給付情報_状態フラグ.完了).ToString _
                        & " UNION " _
                        & "SELECT a.[状態],Count(*)AS[件数],Sum(a.[人数])AS[人数計]" _
                        & " FROM(SELECT (CASE" _
                        & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.返金対象).ToString _
                        & " THEN " & CInt(StateListRow.返金対象).ToString _
                        & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.返金口座情報入力済み).ToString _
                        & " THEN " & CInt(StateListRow.返金口座入力).ToString _
                        & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.返金口座情報出力済み).ToString _
                        & " THEN " & CInt(StateListRow.返金データ出力).ToString _
                        & " WHEN d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.返金済み).ToString _
                        & " THEN " & CInt(StateListRow.返金済み).ToString _
                        & " ELSE NULL END)AS [状態],p.[人数]" _
                        & " FROM " & TableAccept("定額給付情報") & " d"
        If gSystemMode = 1 Then
            strSQL = strSQL & " LEFT OUTER JOIN (SELECT [バーコード],COUNT(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereTargetChildren()
        Else
            strSQL = strSQL & " LEFT OUTER JOIN (SELECT [バーコード],COUNT(*)AS[人数] FROM " _
                            & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue)
        End If
        strSQL = strSQL & " AND " & strSqlRefundFlag & "='1'" _
                        & " GROUP BY [バーコード]) p ON d.[バーコード]=p.[バーコード]" _
                        & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                        & " AND d.[状態フラグ]<" & CInt(Me定額給付情報_状態フラグ.完了).ToString _
                        & " AND d.[世帯コード]IN(SELECT DISTINCT [世帯コード] FROM " & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue) & ")" _
                        & ") a GROUP BY a.[状態];"

        Dim rsAny As Recordset = Nothing
        ' cSelectTimeOut (1800) is passed on every call because the six-way UNION can run long.
        Dim blnOK As Boolean = gobjDB.RsSelect(strSQL, rsAny, cSelectTimeOut)

        ' When the query call fails, the error text comes from gobjDB.エラー内容, and the rate and
        ' payment steps below are skipped.
        If blnOK Then
            ' 集計データの取得あり
            Dim intRow As Integer
            Dim lngCount As Long
            Dim lngPerson As Long
            Try
                Do Until (rsAny.EOF)

                    intRow = GetDBInteger(rsAny.Fields("状態").Value)
                    ' Rows whose 状態 lies outside the array bounds are ignored, which also guards
                    ' against values the CASE expressions do not produce.
                    If (0 <= intRow) AndAlso (intRow <= UBound(dAggregateData, 1)) Then

                        ' Missing or NULL sums, such as 人数計 when every joined 人数 was NULL, are
                        ' read as 0.
                        lngCount = GetDBLong(rsAny.Fields("件数").Value, 0)
                        lngPerson = GetDBLong(rsAny.Fields("人数計").Value, 0)

                        ' Values are added with += rather than assigned, so two result rows with
                        ' the same 状態 add together instead of the second one replacing the first.
                        dAggregateData(intRow, AggregateUnit.申請件数) += lngCount
                        dAggregateData(intRow, AggregateUnit.対象人数) += lngPerson

                    End If

                    ' An exception while reading stops the loop and leaves whatever rows were
                    ' already added in the array; blnOK = False then keeps them off the screen.
                    rsAny.MoveNext()
                Loop
            Catch ex As Exception
                ShowErrorMessageException("受付状況情報が取得できませんでした。", _
                        ex.Message, Me.Text, MessageBoxIcon.Hand)
                blnOK = False
            Finally
                If (rsAny IsNot Nothing) Then
                    rsAny.Close()
                    rsAny = Nothing
                End If
            End Try
        Else
            ShowErrorMessageException("受付状況情報が取得できませんでした。", _
                    gobjDB.エラー内容, Me.Text, MessageBoxIcon.Hand)
        End If

        ' 支給率 is computed for both columns: the count column from household counts and the person
        ' column from person counts.
        If (blnOK = True) Then
            Dim idx As Integer
            Dim aryCnt() As Long
            For idx = AggregateUnit.申請件数 To AggregateUnit.対象人数
                ' The rate numerator is 振込設定OK, so transfers moved into オンライン申請 by the earlier
                ' CASE are not counted as paid.
                aryCnt = New Long() {dAggregateData(StateListRow.振込設定OK, idx), dAggregateData(StateListRow.支給対象, idx)}
                ' 支給率の計算( 振込設定OK / 支給対象 * 100 )
                If (aryCnt(1) <= 0 OrElse aryCnt(0) <= 0) Then
                    ' A zero or negative value on either side gives 0, which also avoids dividing
                    ' by zero.
                    dAggregateData(StateListRow.支給率, idx) = 0
                ElseIf (aryCnt(0) >= aryCnt(1)) Then
                    ' Capped at 10000, which is 100.00 percent, when paid reaches or exceeds the
                    ' target count.
                    dAggregateData(StateListRow.支給率, idx) = 10000
                Else
                    ' The rate is stored as percent times 100 so two decimals survive as an
                    ' integer: 123 paid of 456 gives 0.26974 × 10000 = 2697.4, rounded to 2697,
                    ' shown as 26.97. Math.Round rounds a .5 to the even value.
                    dAggregateData(StateListRow.支給率, idx) = CLng(Math.Round(aryCnt(0) / aryCnt(1) * 100 * 100))
                End If
            Next idx
        End If

        If (blnOK) Then
            ' Payment totals are fetched only after the counts succeed, and their result decides
            ' the overall return value.
            blnOK = getPaymentData()
        End If

        ' False means an error message has already been shown, and callers leave the grid
        ' unchanged.
        Return blnOK
    End Function

    ''' <summary>
    ''' 集計データの取得
    ''' </summary>
    ''' <returns></returns>
    Private Function getPaymentData() As Boolean

        ' 集計データ配列の初期化
        Dim i As Integer
        ' Zeroed because the loop below adds with +=; without it the totals would grow on every
        ' refresh.
        For i = 0 To UBound(dPaymentData, 1)
            dPaymentData(i) = 0
        Next i

        ' Index 0 sums 給付額計 over successful transfers and index 1 over all live records with a
        ' positive total; both are limited to 世帯コード present in 個人情報. CAST to bigint keeps large
        ' sums from overflowing int.
        Dim strSQL As String = "SELECT a.[状態],Sum(CAST(a.[給付額計] AS bigint))AS[金額] FROM(" _
                             & "SELECT " _
                             & CInt(PaymentLabelItem.振込済み給付額).ToString _
                             & " AS[状態],d.[世帯コード],d.[給付額計]" _
                             & " FROM " & TableAccept("定額給付情報") & " d" _
                             & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                             & " AND d.[状態フラグ]=" & CInt(Me定額給付情報_状態フラグ.振込み済み).ToString _
                             & " AND d.[振込み結果]='" & CInt(Me振込み結果.成功).ToString & "'" _
                             & " AND d.[給付額計]>0" _
                             & " UNION " _
                             & "SELECT " _
                             & CInt(PaymentLabelItem.給付金総額).ToString _
                             & " AS[状態],d.[世帯コード],d.[給付額計]" _
                             & " FROM " & TableAccept("定額給付情報") & " d" _
                             & " WHERE d.[種別コード]=" & gSystemMode.ToString _
                             & " AND d.[状態フラグ]<" & CInt(Me定額給付情報_状態フラグ.完了).ToString _
                             & " AND d.[給付額計]>0" _
                             & ") a WHERE a.[世帯コード]IN(SELECT DISTINCT [世帯コード] FROM " _
                             & TableRecipient("個人情報") & " WHERE " & GetSqlWhereFamilyPerson(Long.MinValue) & ")" _
                             & " GROUP BY [状態];"

        Dim rsAny As Recordset = Nothing
        ' UNION (not UNION ALL) in the inner query drops identical (状態, 世帯コード, 給付額計) rows before
        ' they are summed.
        Dim blnOK As Boolean = gobjDB.RsSelect(strSQL, rsAny, cSelectTimeOut)

        If blnOK Then
            ' 集計データの取得あり
            Dim intRow As Integer
            Try
                Do Until (rsAny.EOF)

                    intRow = GetDBInteger(rsAny.Fields("状態").Value)
                    ' The 状態 value is used directly as the PaymentLabelItem index, so only 0 and 1
                    ' are kept.
                    If (0 <= intRow AndAlso intRow <= UBound(dPaymentData, 1)) Then

                        ' A NULL sum for a group with no rows is read as 0.
                        dPaymentData(intRow) += GetDBLong(rsAny.Fields("金額").Value, 0)

                    End If

                    rsAny.MoveNext()
                Loop
            Catch ex As Exception
                ShowErrorMessageException("受付状況情報が取得できませんでした。", _
                        ex.Message, Me.Text, MessageBoxIcon.Hand)
                blnOK = False
            Finally
                If (rsAny IsNot Nothing) Then
                    rsAny.Close()
                    rsAny = Nothing
                End If

            End Try
        Else

            ShowErrorMessageException("受付状況情報が取得できませんでした。", _
                    gobjDB.エラー内容, Me.Text, MessageBoxIcon.Hand)

        End If
        ' Returns False after having shown its own error message, which also makes
        ' getAggregateData return False.
        Return blnOK
    End Function

    ''' <summary>
    ''' 集計項目の初期化
    ''' </summary>
    Private Sub initalizeItems()

        ' 開封操作名一覧を取得
        Dim stateNames() As String = [Enum].GetNames(GetType(StateListRow))
        ' Enum.GetNames returns names in value order, so with StateListRow numbered 0 to 22 with
        ' no gaps, each name's position equals its row index.
        Dim aggregateNames() As String = [Enum].GetNames(GetType(AggregateUnit))

        ' リストビューに項目を表示
        dgvState.Rows.Clear()
        ' Creates one grid row per StateListRow member, 23 rows, before any headers are set.
        dgvState.RowCount = stateNames.Length

        Dim m As Integer
        ' Column headers come from AggregateUnit, so the grid needs at least as many designed
        ' columns as that enum has members.
        For m = 0 To aggregateNames.Length - 1
            dgvState.Columns(m).HeaderCell.Value = aggregateNames(m)
        Next m

        Dim i As Integer
        For i = 0 To stateNames.Length - 1
            ' A name ending in 率 is a percentage row and gets "(％)" in its header, as 支給率 does.
            If (stateNames(i).Chars(stateNames(i).Length - 1) = "率"c) Then
                stateNames(i) = stateNames(i) & "(％)"
            End If
            dgvState.Rows(i).HeaderCell.Value = stateNames(i)
        Next i

        ' Under one government name the オンライン申請 row is hidden and the grid shrinks by one row
        ' height, matching the SQL that leaves that CASE branch out for the same name.
        Select Case GOVERNMENT_NAME
            Case "braralia"
                dgvState.Rows(StateListRow.オンライン申請).Visible = False
                ' Shrinking the grid avoids an empty gap where the hidden row was; export also
                ' skips hidden rows.
                dgvState.Height -= dgvState.RowTemplate.Height
        End Select

        Dim payNames() As String = [Enum].GetNames(GetType(PaymentLabelItem))
        ' Strips the trailing digit from a designed label name to get a prefix, then rebuilds
        ' lblH_Payment0/1 and lblPayment0/1 by index; those labels must sit directly in
        ' Me.Controls with names ending in 0 and 1.
        Dim prefix0 As String = lblH_Payment0.Name.Substring(0, lblH_Payment0.Name.Length - 1)
        Dim prefix1 As String = lblPayment0.Name.Substring(0, lblPayment0.Name.Length - 1)

        Dim j As Integer
        For j = 0 To payNames.Length - 1
            ' The heading labels take the PaymentLabelItem names, and the amount labels start
            ' empty until the first successful load.
            DirectCast(Me.Controls(prefix0 & j.ToString), Label).Text = payNames(j)
            DirectCast(Me.Controls(prefix1 & j.ToString), Label).Text = String.Empty
        Next j

        ' データ集計リスト
        ReDim dAggregateData(stateNames.Length - 1, aggregateNames.Length - 1)

        ' データ集計リスト
        ReDim dPaymentData(payNames.Length - 1)

        ' The arrays are sized above to match the grid, so data collection and display keep the
        ' same bounds as the rows.
        stateNames = Nothing
        aggregateNames = Nothing
        payNames = Nothing

    End Sub

    ''' <summary>
    ''' 待ち受け状態の設定
    ''' </summary>
    ''' <param name="isWait">待ち受け状態フラグ</param>
    Private Sub setWait(ByRef isWait As Boolean)

        ' isWait True covers the form with lblCover and disables every top-level control except
        ' the cover; False reverses this.
        If (isWait) Then

            ' 処理中背景を前面に表示する
            lblCover.BringToFront()
            ' BringToFront plus Refresh makes the cover paint immediately, before the blocking
            ' work that follows starts.
            lblCover.Visible = True
            lblCover.Refresh()
            Dim ctl As Control
            ' Only direct children of the form are changed, and disabling a container also
            ' disables the controls inside it.
            For Each ctl In Controls
                If Not ctl.Equals(lblCover) Then
                    ctl.Enabled = False
                End If
            Next

            ' ウェイトカーソル表示
            Me.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor
        Else
            ' Re-enables every top-level control, including any that were disabled before
            ' setWait(True) was called.
            Dim ctl As Control
            For Each ctl In Controls
                If Not ctl.Equals(lblCover) Then
                    ctl.Enabled = True
                End If
            Next

            ' ウェイトカーソルはデフォルト
            Me.UseWaitCursor = False
            ' Resetting Me.Cursor is what lets FormClosing allow closing again.
            Me.Cursor = Cursors.Default

            ' 処理中背景を背面に隠す
            lblCover.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' 集計データの一覧に反映
    ''' </summary>
    Private Sub showAggregateeData()

        ' 集計日時
        lblDateTime.Text = C日付.和暦変換(dDataNow, "gy年M月d日" & " " & "HH:mm" & " 現在")

        ' 集計データの値を集計データの一覧に反映
        Dim i As Integer
        Dim j As Integer
        Dim val As String
        ' Every row is filled, including hidden ones, so the grid stays in step with the array
        ' whatever rows are visible.
        For i = 0 To UBound(dAggregateData, 1)
            For j = 0 To UBound(dAggregateData, 2)
                Select Case (i)
                    ' 22 is StateListRow.支給率, the rate stored as percent times 100.
                    Case 22
                        ' "#000" pads to at least three digits so the two decimals can be split
                        ' off: 2697 gives "2697" and then "26.97", 5 gives "005" and then "0.05",
                        ' and 0 gives "000" and then "0.00".
                        val = Math.Max(dAggregateData(i, j), 0).ToString("#000")
                        dgvState.Rows(i).Cells(j).Value = val.Substring(0, val.Length - 2) + "." + val.Substring(val.Length - 2)
                    Case Else
                        ' Count rows use thousands separators, for example 12345 is shown as
                        ' "12,345".
                        dgvState.Rows(i).Cells(j).Value = dAggregateData(i, j).ToString("#,0")
                End Select
            Next j
        Next i

        Dim prefix2 As String = lblPayment0.Name.Substring(0, lblPayment0.Name.Length - 1)

        For i = 0 To UBound(dPaymentData, 1)
            ' Amounts are written to lblPayment0 and lblPayment1 by index with a yen suffix, for
            ' example 1500000 becomes "1,500,000 円".
            DirectCast(Me.Controls(prefix2 & i.ToString), System.Windows.Forms.Label).Text = dPaymentData(i).ToString("#,0 円")
        Next i

    End Sub

End Class

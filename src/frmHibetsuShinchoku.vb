Option Strict On

Imports ADODB
Imports System.IO
Imports ExcelCreator

''' <summary>
''' 日別進捗一覧。指定した期間の日ごとに、受付（受付日）・審査（審査日）・振込（振込み日、振込OK）の
''' 申請件数を数えて一覧に表示し、状況監視と同じく Excel テンプレートへ出力します。
''' </summary>
Public Class frm日別進捗一覧
    Inherits frm受付系画面ベース

#Region "定数の定義 Excel関連"

    ''' <summary>テンプレートのファイル名</summary>
    Private Const cExcel_SourceFileName As String = "日別進捗一覧.xls"

    ''' <summary>出力フォルダ名</summary>
    Private Const cExcel_CreateFolder As String = "日別進捗一覧"

    ''' <summary>出力ファイル名（[集計日時]はデータ集計日時に置換する）</summary>
    Private Const cExcel_CreateFileName As String = "日別進捗一覧_[集計日時].xls"

    ''' <summary>ExcelシートのVarName（ベース名）</summary>
    Private Const cExcel_TargetSheet As String = "日別進捗一覧"

    '''<summary>集計日時フォーマット</summary>
    Private Const cExcelNameNowDateFormat As String = "yyyyMMddHHmmss"

#End Region

    ''' <summary>タイムアウト時間</summary>
    Private Const cSelectTimeOut As Integer = 1800

    ''' <summary>集計日時</summary>
    Private dDataNow As Date

    ''' <summary>期間</summary>
    Protected d開始日 As Date
    ''' <summary>
    ''' Both dates are set only by checkInput. getDailyData sizes dDailyData from them,
    ''' showDailyData labels its rows with them, and createExcel writes the period from them, so
    ''' those methods rely on checkInput having succeeded first.
    ''' </summary>
    Protected d終了日 As Date

    ''' <summary>
    ''' 日ごとの件数（行＝期間の開始日からの日数、列＝ProgressColumn）
    ''' </summary>
    Protected dDailyData(,) As Long

    ''' <summary>一覧の列</summary>
    Protected Enum ProgressColumn As Integer
        受付 = 0
        審査 = 1
        振込 = 2
    End Enum

    ''' <summary>
    ''' フォームが読み込まれた時の処理
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Column headers come from the enum names in declaration order, so grid column m shows the
        ' same category as dDailyData column m. This needs the grid to have at least as many
        ' columns as ProgressColumn has members.
        Dim names() As String = [Enum].GetNames(GetType(ProgressColumn))
        For m As Integer = 0 To names.Length - 1
            dgvDaily.Columns(m).HeaderCell.Value = names(m)
        Next m

        ' 期間は今月の初めから今日まで
        txt日付開始.Text = C日付.和暦変換(New Date(Now.Year, Now.Month, 1), "gy年M月d日")
        ' The default period runs from the first of the current month to today, both shown in
        ' Japanese era format. Form_Shown parses this text back with checkInput.
        txt日付終了.Text = C日付.和暦変換(Now, "gy年M月d日")
        ' The timestamp stays blank until showDailyData has run.
        lblDateTime.Text = String.Empty

        ' The form starts covered and disabled. Form_Shown lifts the cover after the first query,
        ' and FormClosing refuses to close while the wait cursor is set.
        setWait(True)
    End Sub

    ''' <summary>
    ''' フォームが閉じる時の処理
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is blocked while setWait or cmd出力_Click has the wait cursor set, so a query or
        ' Excel export is never cut short by the form going away.
        If Me.Cursor = Cursors.WaitCursor Then
            '待機中の状態では閉じない 
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' フォームが表示された時の処理
    ''' </summary>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Paints the form and its cover before the query blocks the UI thread, so the user sees
        ' the wait state and not a blank window.
        Me.Refresh()
        Application.DoEvents()

        ' AndAlso skips the query when the dates are invalid, and skips showing the grid when the
        ' query fails. Either way, setWait(False) below still runs.
        If checkInput() AndAlso getDailyData() Then
            showDailyData()
        End If

        setWait(False)
    End Sub

    ''' <summary>
    ''' 表示ボタンクリック時の処理
    ''' </summary>
    Private Sub cmd更新_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd更新.Click
        ' Input is checked before the cover goes up, so an error message is never hidden under the
        ' cover.
        If checkInput() = False Then Exit Sub

        setWait(True)
        If getDailyData() Then
            showDailyData()
        End If
        setWait(False)
    End Sub

    ''' <summary>
    ''' 出力ボタンクリック時の処理
    ''' </summary>
    Private Sub cmd出力_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd出力.Click

        ' This disables the whole form rather than calling setWait. The wait cursor still makes
        ' FormClosing cancel any close during the export.
        Me.Enabled = False
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor

        ' createExcel returns Nothing after any failure and has already shown its own message, so
        ' no prompt follows a failed export.
        Dim strFilePath As String = createExcel()

        Application.DoEvents()
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False
        Me.Enabled = True

        If (Not String.IsNullOrEmpty(strFilePath)) Then
            If MessageBox.Show("保存したファイルを開きますか？", _
                               Me.Text, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Opens the saved .xls with whatever program the shell has registered for it.
                Process.Start(strFilePath)
            Else
                ShowInformationMessage("ファイルを保存しました。", Me.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 戻るボタンクリック時の処理
    ''' </summary>
    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub cmdカレンダー_Click(sender As Object, e As System.EventArgs) Handles cmdカレンダー終了.Click, cmdカレンダー開始.Click
        ' The dialog is created on each click and disposed at the end of the handler.
        Dim wフォームカレンダー As New frmカレンダー
        ' One handler serves both calendar buttons; the target is the end-date box unless the
        ' start button was clicked.
        Dim wTARGET As TextBox = txt日付終了
        Dim w日付 As Date = Nothing

        If sender Is cmdカレンダー開始 Then
            wTARGET = txt日付開始
        End If
        ' The calendar opens on the date already typed when that text parses; otherwise it keeps
        ' its own default.
        If C日付.TryParse(wTARGET.Text, w日付) Then
            wフォームカレンダー.選択日付 = w日付
        End If
        If wフォームカレンダー.ShowDialog = Windows.Forms.DialogResult.OK Then
            wTARGET.Text = C日付.和暦変換(wフォームカレンダー.選択日付, "gy年M月d日")
        End If
        wフォームカレンダー.Dispose()
    End Sub

    ''' <summary>
    ''' カラーモード設定イベント
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        ' The mode value indexes the image tables: the calendar buttons take the common button
        ' image and the action buttons take the operate button image.
        Dim mode As ColorModeIndex = ColorMode
        cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(CInt(mode))
        cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(CInt(mode))
        cmd更新.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
        cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
        cmd出力.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(mode))
    End Sub

    ''' <summary>
    ''' 期間の入力を確かめて d開始日・d終了日 に設定します。
    ''' </summary>
    ''' <returns>False=入力に誤りがある（メッセージ表示済み）</returns>
    Protected Function checkInput() As Boolean
        ' OrElse stops at the first failed parse. If the start date fails, d終了日 keeps its previous
        ' value.
        If C日付.TryParse(txt日付開始.Text, d開始日) = False OrElse C日付.TryParse(txt日付終了.Text, d終了日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", Me.Text, MessageBoxIcon.Hand)
            Return False
        End If
        ' Equal dates are allowed and give a single-day period.
        If d開始日 > d終了日 Then
            ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", Me.Text, MessageBoxIcon.Hand)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 受付日・審査日・振込み日（振込OK）ごとの件数を読み、期間内の日の分を dDailyData に入れます。
    ''' </summary>
    Protected Function getDailyData() As Boolean

        ' The time is captured before the query. It is shown in the grid label and used in the
        ' output file name, so both refer to the same moment.
        dDataNow = DateTime.Now
        ' The first bound is the inclusive day count. For example, start on the 1st and end on the
        ' 10th give TotalDays 9, rows 0 to 9, ten days in all. The second bound is 2 for the three
        ' ProgressColumn members. ReDim without Preserve zeroes every count.
        ReDim dDailyData(CInt((d終了日.Date - d開始日.Date).TotalDays), [Enum].GetNames(GetType(ProgressColumn)).Length - 1)

        ' The same FROM and WHERE fragment is reused in all three selects, so each of them takes
        ' one [種別コード] parameter.
        Dim strWhere As String = " FROM " & TableAccept("定額給付情報") & " WHERE [種別コード]=?"
        ' Three grouped counts are combined into one result set, and each row carries the
        ' ProgressColumn index it belongs to. There is no date condition, so dates outside the
        ' period come back and are dropped in the loop below.
        Dim strSQL As String = "SELECT ? AS[列],[受付日]AS[日付],Count(*)AS[件数]" _
                             & strWhere & " AND [受付日] IS NOT NULL GROUP BY [受付日]" _
                             & " UNION SELECT ? AS[列],[審査日]AS[日付],Count(*)AS[件数]" _
                             & strWhere & " AND [審査日] IS NOT NULL GROUP BY [審査日]" _
                             & " UNION SELECT ? AS[列],[振込み日]AS[日付],Count(*)AS[件数]" _
                             & strWhere & " AND [振込み日] IS NOT NULL AND [振込み結果]=?" _
                             & " GROUP BY [振込み日];"

        Dim rsAny As Recordset = Nothing
        ' Parameters bind in the order of the ? marks. They are column index then mode for each of
        ' the three selects, and the transfer result code comes last for [振込み結果].
        Dim blnOK As Boolean = gobjDB.RsSelect(strSQL, rsAny, cSelectTimeOut,
                                               CInt(ProgressColumn.受付), gSystemMode, CInt(ProgressColumn.審査), gSystemMode,
                                               CInt(ProgressColumn.振込), gSystemMode, CInt(TransferResultCode.振込OK))
        If blnOK Then
            Try
                Do Until (rsAny.EOF)
                    ' 同じ日付が日時の違いで複数行になっても足し合わせる
                    Dim intRow As Integer = CInt((GetDBDate(rsAny.Fields("日付").Value).Date - d開始日.Date).TotalDays)
                    ' Rows whose date falls before the start or after the end are ignored. The
                    ' upper bound is the last row index from the ReDim above.
                    If (0 <= intRow) AndAlso (intRow <= UBound(dDailyData, 1)) Then
                        dDailyData(intRow, GetDBInteger(rsAny.Fields("列").Value)) += GetDBLong(rsAny.Fields("件数").Value, 0)
                    End If
                    rsAny.MoveNext()
                Loop
            Catch ex As Exception
                ShowErrorMessageException("日別進捗情報が取得できませんでした。", ex.Message, Me.Text, MessageBoxIcon.Hand)
                blnOK = False
            Finally
                ' The recordset is closed whether the loop ends normally or throws.
                rsAny.Close()
                rsAny = Nothing
            End Try
        Else
            ' When RsSelect itself fails, no recordset was opened, so only the error text from
            ' gobjDB is shown.
            ShowErrorMessageException("日別進捗情報が取得できませんでした。", gobjDB.エラー内容, Me.Text, MessageBoxIcon.Hand)
        End If

        Return blnOK
    End Function

    ''' <summary>
    ''' 日ごとの件数と合計を一覧に表示します。
    ''' </summary>
    Private Sub showDailyData()

        lblDateTime.Text = C日付.和暦変換(dDataNow, "gy年M月d日" & " " & "HH:mm" & " 現在")

        ' Both counts come from the array bounds, so the grid always matches the period of the
        ' last successful query.
        Dim intDays As Integer = UBound(dDailyData, 1) + 1
        Dim intCols As Integer = UBound(dDailyData, 2) + 1
        dgvDaily.Rows.Clear()
        ' One row more than the number of days. For ten days, rows 0 to 9 hold the days and row 10
        ' holds the totals.
        dgvDaily.RowCount = intDays + 1
        For j As Integer = 0 To intCols - 1
            Dim lngTotal As Long = 0
            For i As Integer = 0 To intDays - 1
                ' Counts are formatted with thousands separators. createExcel copies these strings
                ' as they are, so the sheet gets the same text.
                dgvDaily.Rows(i).Cells(j).Value = dDailyData(i, j).ToString("#,0")
                lngTotal += dDailyData(i, j)
            Next i
            dgvDaily.Rows(intDays).Cells(j).Value = lngTotal.ToString("#,0")
        Next j
        For i As Integer = 0 To intDays - 1
            ' Row i is the start date plus i days, the same offset getDailyData used to place the
            ' counts.
            dgvDaily.Rows(i).HeaderCell.Value = C日付.和暦変換(d開始日.AddDays(i), "gy年M月d日")
        Next i
        dgvDaily.Rows(intDays).HeaderCell.Value = "合計"

    End Sub

    ''' <summary>
    ''' テンプレートのコピーに期間と一覧を書き込み、出力フォルダへ保存します。
    ''' </summary>
    ''' <returns>保存したファイルのパス（失敗時は Nothing）</returns>
    Private Function createExcel() As String
        ' The book that gets opened is the file at the path GetExcelTempFilePath returns for the
        ' template. That same file is copied to the output folder afterwards and then deleted.
        Dim sourceFilePath As String = GetExcelSourceFilePath(cExcel_SourceFileName)
        Dim blnOK As Boolean = True
        Dim strTempExcelFilePath As String = Nothing
        Dim excel As New XlsCreator

        Try
            strTempExcelFilePath = GetExcelTempFilePath(sourceFilePath)
            excel.OpenBook(strTempExcelFilePath, "")

            Dim sheetNo As Integer = excel.SheetNo2(cExcel_TargetSheet)
            ' A negative sheet number means the named sheet was not found. The book is closed
            ' unsaved before the exception reaches the shared Catch.
            If (sheetNo < 0) Then
                excel.CloseBook(False)
                Throw New ApplicationException("必要なシートが見つかりません。(" & cExcel_TargetSheet & ")")
            End If
            excel.SheetNo = sheetNo

            excel.Cell(("**ModeTitleText")).Str = ModeTitleText + " " + Me.Text
            excel.Cell(("**lblDateTime")).Str = lblDateTime.Text
            excel.Cell(("**期間")).Str = C日付.和暦変換(d開始日, "gy年M月d日") & "～" & C日付.和暦変換(d終了日, "gy年M月d日")

            ' The **dgvDaily marker fixes the table's top-left corner, using Width as the column
            ' and Height as the row. The header row is written at that row, and each grid row goes
            ' one row further down.
            Dim posDgv As System.Drawing.Size = excel.GetVarNamePos("**dgvDaily", 0)
            excel.Pos(posDgv.Width, posDgv.Height).Str = "日付"
            For colCnt As Integer = 0 To dgvDaily.ColumnCount - 1
                excel.Pos(posDgv.Width + colCnt + 1, posDgv.Height).Str = CStr(dgvDaily.Columns(colCnt).HeaderCell.Value)
            Next colCnt
            ' This runs over every grid row, including the total row, whose header text is 合計.
            For rowCnt As Integer = 0 To dgvDaily.RowCount - 1
                excel.Pos(posDgv.Width, posDgv.Height + rowCnt + 1).Str = CStr(dgvDaily.Rows(rowCnt).HeaderCell.Value)
                For colCnt As Integer = 0 To dgvDaily.ColumnCount - 1
                    excel.Pos(posDgv.Width + colCnt + 1, posDgv.Height + rowCnt + 1).Str = CStr(dgvDaily.Rows(rowCnt).Cells(colCnt).Value)
                Next colCnt
            Next rowCnt

            excel.CloseBook(True)
        Catch ex As Exception
            ShowErrorMessageCommon("ファイルの出力に失敗しました。" & vbCrLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
            blnOK = False
        Finally
            ' The Excel object is disposed on both the success path and the failure path.
            excel.Dispose()
        End Try
        ' After a write failure the temp file is left in place and no output path is produced.
        If Not blnOK Then Return Nothing

        Dim viewFilePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, cExcel_CreateFolder)
        Try
            Directory.CreateDirectory(viewFilePath)
            ' The placeholder becomes the collection time in yyyyMMddHHmmss format. That gives one
            ' file per query, and a second export of the same query overwrites the first because
            ' File.Copy is called with overwrite True.
            viewFilePath = System.IO.Path.Combine(viewFilePath, cExcel_CreateFileName.Replace("[集計日時]", C日付.西暦変換(dDataNow, cExcelNameNowDateFormat)))
            System.IO.File.Copy(strTempExcelFilePath, viewFilePath, True)
            System.IO.File.Delete(strTempExcelFilePath)
        Catch ex As Exception
            ShowErrorMessageCommon("ファイルの保存に失敗しました。" & vbCrLf & ex.Message, Me.Text, MessageBoxIcon.Exclamation)
            Return Nothing
        End Try
        Return viewFilePath
    End Function

    Private Sub setWait(ByVal isWait As Boolean)
        If (isWait) Then
            ' The cover is brought to the front and repainted at once, so it shows before a long
            ' synchronous query starts.
            lblCover.BringToFront()
            lblCover.Visible = True
            lblCover.Refresh()
        Else
            lblCover.Visible = False
        End If
        ' Only the form's direct child controls are toggled. The cover label is skipped so that it
        ' stays as it is while everything else is disabled.
        For Each ctl As Control In Controls
            If Not ctl.Equals(lblCover) Then
                ctl.Enabled = Not isWait
            End If
        Next
        Me.UseWaitCursor = isWait
        Me.Cursor = If(isWait, Cursors.WaitCursor, Cursors.Default)
    End Sub

End Class

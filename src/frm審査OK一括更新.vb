''' <summary>
''' A form for bulk-registering households as 審査OK. The user builds a list in dgv一覧 by typing a
''' barcode and pressing Enter, by reading a barcode CSV file, or by the automatic public-servant
''' load, and can delete selected rows or clear the whole list. On 登録 the accept date and, if shown,
''' the examine date are validated, a confirmation with counts is shown, and the inherited
''' UpdateAction is given a DataUpdateSetTemp. The overridden UpdateData builds one UPDATE statement
''' per household and then writes a history row. Form_Load decides which date and read controls are
''' visible, and that visibility later decides whether the date getters read their text boxes or
''' return a sentinel.
''' </summary>
Public Class frm審査OK一括更新
    '=============================================================================
    '   機能：指定された進捗が登録可能な状態の範囲内に有るか返す
    '   引数：引数１ ：ProgressCode  ：対象の進捗
    '   戻値：Boolean：範囲内であればTrue、範囲外ならFalse
    '=============================================================================
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        ' Progress values from 0 to 5 inclusive count as registrable; for example, 5 gives True,
        ' and -1 or 6 gives False.
        If intProgress < 0 OrElse intProgress > 5 Then
            IsTargetProgress = False
        Else
            IsTargetProgress = True
        End If
    End Function

    '=============================================================================
    '   機能：モード変更に合わせて見た目を変更
    '   引数：
    '=============================================================================
    Protected Overrides Sub SetModeImage()
        ' The colour mode is read once and used as an index into the image arrays. Date-picker
        ' buttons take the common image and action buttons take the operate image.
        Dim enmColorMode As frm受付系画面ベース.ColorModeIndex = Me.ColorMode
        Me.btnAcceptDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(enmColorMode)
        Me.btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        Me.btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        Me.btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        Me.btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        Me.btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        Me.btn公務員読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(enmColorMode)
        Me.btnAcceptDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(enmColorMode)
        Me.btnExamineDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(enmColorMode)
    End Sub

    'カレンダー表示
    Private Sub btnCalendar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptDate.Click, btnExamineDate.Click
        Dim txtDateTarget As TextBoxDate = Nothing
        ' One handler serves both calendar buttons, and the sender picks the target text box. Any
        ' other sender leaves without doing anything.
        If sender.Equals(Me.btnAcceptDate) = True Then
            txtDateTarget = Me.txtAcceptDate
        ElseIf sender.Equals(Me.btnExamineDate) Then
            txtDateTarget = Me.txtExamineDate
        Else
            Exit Sub
        End If

        Dim strDate As String = txtDateTarget.Text.Trim()
        Dim dtTarget As Date = Date.Now
        Dim frmCalendarInstance As New frmカレンダー()

        ' The calendar is preset only when the current text parses. Otherwise 選択日付 is not assigned
        ' before the dialog opens.
        If C日付.TryParse(strDate, dtTarget) = True Then
            frmCalendarInstance.選択日付 = dtTarget
        End If
        If frmCalendarInstance.ShowDialog(Me) = DialogResult.OK Then
            ' The chosen date is written back only on OK, in the same era format that Form_Load
            ' uses.
            txtDateTarget.Text = C日付.和暦変換(frmCalendarInstance.選択日付, "gy年M月d日")
        End If
        ' ShowDialog does not dispose the form it shows, so it is disposed here.
        frmCalendarInstance.Dispose()
        frmCalendarInstance = Nothing
    End Sub

    '=============================================================================
    '   機能：戻る
    '   引数：
    '   戻値：
    '=============================================================================
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    '=============================================================================
    '   機能：登録
    '   引数：
    '   戻値：
    '=============================================================================
    Private Sub btn登録_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn登録.Click
        Dim intMaxCount As Integer = Nothing
        Dim intCount As Integer = Nothing
        Dim infSet As DataUpdateSetTemp = Nothing
        Dim strConfirm As String = Nothing
        Dim blnReturn As Boolean = Nothing

        '更新するデータ数を取得
        Me.GetUpdateCount(Me.dgv一覧, intMaxCount, intCount)

        ' intMaxCount is the number of rows to register. Zero or fewer rows ends the click with no
        ' message.
        If intMaxCount <= 0 Then
            Exit Sub
        End If

        infSet = New DataUpdateSetTemp()

        '受付日入力
        infSet.受付日D = Me.getValueAcceptDate()
        ' The getter has already shown its own message and selected the box, so a MinValue result
        ' just stops here.
        If infSet.受付日D = Date.MinValue Then
            Exit Sub
        End If
        '審査日入力
        infSet.審査日D = Me.getValueExamineDate()
        ' Only MinValue means failure here. A hidden examine date comes back as MaxValue, passes
        ' this check, and makes UpdateData use server time.
        If infSet.審査日D = Date.MinValue Then
            Exit Sub
        End If

        '実行前の確認
        strConfirm = "審査OK一括登録を行います。"
        ' The question wording depends on intCount. For example, with intMaxCount=12 and
        ' intCount=0, the text ends "よろしいですか？" followed by "登録件数： １２件". With intCount=3, a warning
        ' about "３件" follows instead, and the question uses the button text. StrConv Wide turns
        ' the digits full-width.
        If intCount <= 0 Then
            strConfirm &= "よろしいですか？"
        End If
        strConfirm &= ControlChars.CrLf & ControlChars.CrLf & "     登録件数： " & StrConv(intMaxCount.ToString(), VbStrConv.Wide, 0) & "件"
        If intCount > 0 Then
            strConfirm &= ControlChars.CrLf & ControlChars.CrLf & _
                "状態が「審査OK」に差し戻されるものが" & StrConv(intCount.ToString(), VbStrConv.Wide, 0) & "件含まれています。"
            strConfirm &= vbCrLf & btn登録.Text.Trim() & "を実行しますか？"
        End If

        If MessageQuestion(strConfirm, False) = True Then
            blnReturn = Me.UpdateAction(infSet)

            ' A success message is shown only on True. Failure messages come from UpdateData
            ' itself.
            If blnReturn = True Then
                Me.MessageInformation("審査OK一括更新しました。")
            End If
        End If
    End Sub

    ''' <summary>
    ''' 全件クリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn全件クリア_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn全件クリア.Click

        '実行前の確認
        If MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") = False Then
            Exit Sub
        End If

        ' The list is cleared only after confirmation. The count is then refreshed, and focus
        ' returns to the barcode box for the next scan.
        Me.InitializeListData()

        '件数表示
        Me.ShowCount(Me.lblCount)

        '入力状態の設定
        Me.txtBarcode.Text = String.Empty
        Me.txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' 選択行の削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click
        '行の削除
        Me.DeleteSelectRow(Me.dgv一覧)

        '件数表示
        Me.ShowCount(Me.lblCount)
    End Sub

    ''' <summary>
    ''' バーコードファイル読込
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>BOM付でもBOM無しでも同じ判定として取り込めるようにする為、BOM無しの場合に誤って取り込まれてしまう
    ''' 可能性がある文字列「"」（シフトJISコード(&H22)）を表示しないようにする事で誤って取り込まれる事を防ぐ</remarks>
    Private Sub btnバーコードファイル読込_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnバーコードファイル読込.Click
        '一覧に追加
        Me.ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)

        '件数を表示
        Me.ShowCount(Me.lblCount)
    End Sub

    ''' <summary>
    ''' 公務員データ読込
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn公務員読込_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn公務員読込.Click
        ' The public-servant load replaces the list, so the user must agree to losing the current
        ' rows first.
        If Me.MessageQuestion("現在一覧に表示されている内容はクリアされます。よろしいですか？") = False Then
            Exit Sub
        End If

        Me.InitializeListData()
        '件数を表示
        Me.ShowCount(Me.lblCount)

        '自動生成のみの為、それ以外の操作は出来ないようにする
        Me.txtAcceptDate.ActionLostFocus()
        ' Focus moves to the list before the automatic read starts.
        Me.dgv一覧.Select()

        '公務員データの自動読込
        Me.AutoReadPublicServant()
    End Sub

    '画面の初期化（氏名・現住所は現在の表示名のフォントに変更する）
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnInputExamineDate As Boolean

        ' The person-name font is prepared before it is applied to the name and address columns.
        Me.SetFontFamilyForPersonName()
        Me.SetFontForPersonNameList(Me.col氏名)
        Me.SetFontForPersonNameList(Me.col現住所)

        '画面の表題部分にモード表示
        Me.Text = Me.ModeTitleText + " " + Me.Text
        ' The list, the buttons, the barcode label and the two search-way radio buttons are handed
        ' to InitializeControl together.
        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)

        '初期化
        Me.txtBarcode.Text = String.Empty   ' バーコード
        ' The accept date defaults to today's date in era format.
        Me.txtAcceptDate.Text = C日付.和暦変換(Date.Now, "gy年M月d日")    '受付日=システム日付

        ' This one setting controls the examine-date label, text box and button together. When
        ' shown, the examine date starts equal to the accept date. When hidden,
        ' getValueExamineDate returns MaxValue.
        blnInputExamineDate = IsUseInputExamineDate
        Me.lblH_ExamineDate.Visible = blnInputExamineDate
        Me.txtExamineDate.Visible = blnInputExamineDate
        Me.btnExamineDate.Visible = blnInputExamineDate
        If blnInputExamineDate = True Then
            Me.txtExamineDate.Text = Me.txtAcceptDate.Text
        Else
            Me.txtExamineDate.Text = String.Empty
        End If

        ' The file-read and public-servant buttons appear only when their settings allow them.
        Me.btnバーコードファイル読込.Visible = IsUseReadBarcodeFile
        Me.btn公務員読込.Visible = IsUseReadPublicServant
    End Sub

    '=============================================================================
    '   機能：バーコードテキストボックスの入力中にEnterキーが押された時に検索を行う
    '   引数：
    '   戻値：
    '=============================================================================
    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
        ' Only Enter (CR) starts a search; every other key is left to the text box.
        If e.KeyChar <> ControlChars.Cr Then
            Exit Sub
        End If

        Me.DoSearch(Me.txtBarcode)

        '件数表示
        Me.ShowCount(Me.lblCount)
    End Sub

    '=============================================================================
    '   機能：受付日値取得処理
    '   引数：
    '   戻値：値型:受付日、取得失敗時はDate.MinValue
    '=============================================================================
    Private Function getValueAcceptDate() As Date
        ' The checks run in order: empty, not parseable, then before DATE_DATUM. Each failure
        ' shows a message, selects the box and returns MinValue, which btn登録_Click treats as
        ' abort.
        If Me.txtAcceptDate.Visible = False Then
            Return Date.MinValue    '入力が不可の場合は取得不要
        End If

        Dim strInputDate As String = Me.txtAcceptDate.Text.Trim()
        If strInputDate.Length < 1 Then
            Me.MessageExclamation(Me.lblH_AcceptDate.Text & "を入力してください。")  '入力チェック
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If

        Dim dtReturn As Date = Date.MinValue

        If C日付.TryParse(strInputDate, dtReturn) = False Then
            Me.MessageExclamation("日付として使用できない形式の" & Me.lblH_AcceptDate.Text & "が入力されています。")  '妥当性チェック
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If
        'システム上建てられている下限を割っていないかチェック
        If dtReturn < DATE_DATUM Then
            ' The comparison is strict, so a date equal to DATE_DATUM is accepted.
            Me.MessageExclamation(C日付.和暦変換(DATE_DATUM, "gy年M月d日") & "より前の" & Me.lblH_AcceptDate.Text & "は登録できません。")
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If

        Return dtReturn
    End Function

    '=============================================================================
    '   機能：審査日値取得処理
    '   引数：
    '   戻値：値型:審査日、取得失敗時はDate.MinValue、不要時はDate.MaxValue
    '=============================================================================
    Private Function getValueExamineDate() As Date
        ' MaxValue means "not needed", which keeps it distinct from the failure value MinValue.
        If Me.txtExamineDate.Visible = False Then
            Return Date.MaxValue    '入力が不可の場合は取得不要
        End If

        Dim strInputDate As String = Me.txtExamineDate.Text.Trim()
        If strInputDate.Length < 1 Then
            Me.MessageExclamation(Me.lblH_ExamineDate.Text & "を入力してください。")  '入力チェック
            Me.txtExamineDate.Select()
            Return Date.MinValue
        End If

        Dim dtReturn As Date = Date.MinValue

        If C日付.TryParse(strInputDate, dtReturn) = False Then
            Me.MessageExclamation("日付として使用できない形式の" & Me.lblH_ExamineDate.Text & "が入力されています。")  '妥当性チェック
            Me.txtExamineDate.Select()
            Return Date.MinValue
        End If
        'システム上建てられている下限を割っていないかチェック
        If dtReturn < DATE_DATUM Then
            ' As with the accept date, a date equal to DATE_DATUM passes.
            Me.MessageExclamation(C日付.和暦変換(DATE_DATUM, "gy年M月d日") & "より前の" & Me.lblH_ExamineDate.Text & "は登録できません。")
            Me.txtExamineDate.Select()
            Return Date.MinValue
        End If

        Return dtReturn
    End Function

    '=============================================================================
    '   機能：更新処理
    '   引数：引数１：DataUpdateSetTemp：更新に設定する情報（受付日・審査日）
    '         引数２ ：DataInfo     ：更新対象の情報
    '   戻値：Boolean：正常終了True、異常時False
    '=============================================================================
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean
        Dim strSql As String = Nothing
        Dim blnUpdateAccept As Boolean = Nothing
        Dim blnReturn As Boolean = Nothing  '処理結果
        Dim enmProgress As ProgressCode = Nothing
        Dim intValue As Integer = Nothing
        Dim dtmPrevious As Date = Nothing
        Dim dtmCurrent As Date = Nothing

        ' This flag decides whether the accept date, place code and terminal name are written.
        blnUpdateAccept = IsUpdateAccept(infTarget.進捗状況I)
        strSql = "UPDATE " & gobjDBRelate.TableAccept("定額給付情報")

        ' The new progress for a 審査P target picks one of three SET forms. None keeps the row's
        ' current 進捗状況I as the flag. ResultRescission writes the flag 5 and 審査結果 '4'. Any other
        ' value writes that value plus optional accept and examine fields.
        enmProgress = Me.GetValueProgress(ProgressCode.審査P, infTarget)
        If enmProgress = ProgressCode.None Then
            strSql &= " SET [状態フラグ]=" & CInt(infTarget.進捗状況I).ToString()
        ElseIf enmProgress = ProgressCode.ResultRescission Then
            strSql &= " SET [状態フラグ]=" & (5).ToString() & _
                ",[審査結果]='" & (4).ToString() & "'"
        Else
            strSql &= " SET [状態フラグ]=" & CInt(enmProgress).ToString()

            ' Accept fields are written only when a real date was given and IsUpdateAccept allowed
            ' it. Single quotes in text values are doubled before being placed in the SQL literal.
            If infInput.受付日D <> Date.MinValue Then
                If blnUpdateAccept = True Then
                    strSql &= ",[受付日]=" & CDB.To日付型(infInput.受付日D)
                    strSql &= ",[受付場所コード]='" & g受付場所コード.Replace("'", "''") & "'"
                    strSql &= ",[受付端末]='" & gobjIni情報.端末名称.Replace("'", "''") & "'"
                End If
            End If
            ' Examine date, time and result are written only when the new progress is exactly 審査P.
            If enmProgress = ProgressCode.審査P Then

                ' An explicit date gets today's clock time added. For example, if the current time
                ' is 14:05:30.250, 審査日時 becomes the chosen day at 14:05:30.250, while 審査日 keeps
                ' the chosen date.
                If infInput.審査日D < Date.MaxValue AndAlso infInput.審査日D > Date.MinValue Then
                    dtmCurrent = Date.Now
                    '審査完了日時：指定された日に時分秒を加算した日時を設定する
                    dtmPrevious = infInput.審査日D.Date
                    dtmPrevious = dtmPrevious.AddHours(dtmCurrent.Hour)
                    dtmPrevious = dtmPrevious.AddMinutes(dtmCurrent.Minute)
                    dtmPrevious = dtmPrevious.AddSeconds(dtmCurrent.Second)
                    dtmPrevious = dtmPrevious.AddMilliseconds(dtmCurrent.Millisecond)

                    strSql &= ",[審査日]=" & CDB.To日付型(infInput.審査日D)
                    strSql &= ",[審査日時]=" & gobjDBRelate.GetSqlDateTimeValue(dtmPrevious)
                Else
                    ' When no examine date was entered (the MaxValue sentinel), both columns come
                    ' from server time values.
                    strSql &= ",[審査日]=" & CDB.To日付型(mServerNow)
                    strSql &= ",[審査日時]=" & SQL_SERVER_NOW
                End If
                strSql &= ",[審査結果]='" & (0).ToString() & "'"
            End If
        End If

        ' Totals are recalculated only when 給付額I exists. 給付辞退B feeds the payment sum but not the
        ' person count.
        If infTarget.給付額I Is Nothing = False Then
            intValue = Me.GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B)
            strSql &= ",[給付額計]=" & intValue.ToString()

            intValue = Me.GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, infTarget.個人不支給B)
            strSql &= ",[世帯人数]=" & intValue.ToString()
        End If

        ' The row is identified by system mode, nationality class and household code, all appended
        ' unquoted as numbers.
        strSql &= " WHERE [種別コード]=" & gSystemMode.ToString()
        strSql &= " AND [国籍区分]=" & infTarget.国籍区分I.ToString()
        strSql &= " AND [世帯コード]=" & infTarget.世帯コードL.ToString()
        strSql &= ";"

        blnReturn = gobjDB.DbExecute(strSql, 60)

        ' The database error text is appended to the message, and False is returned.
        If blnReturn = False Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        If blnReturn = True Then
            ' The history row is written only after a successful UPDATE. If it fails, the result
            ' is False with the history error message.
            blnReturn = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If blnReturn = False Then
                Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If

        Return blnReturn
    End Function

End Class

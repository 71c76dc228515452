' Screen for bulk-registering household records as examination NG with a chosen reason code. On
' load it sets fonts, today's accept date, the optional examine-date fields and the reason list.
' Rows come into dgv一覧 from barcode entry or a barcode file. 登録 checks the reason, accept date and
' examine date in that order, asks for confirmation, then hands the collected DataUpdateSetTemp to
' UpdateAction. UpdateData, overridden here, builds one UPDATE statement per household and then
' writes a history row. The date getters and UpdateData share a sentinel rule: Date.MinValue means
' the input was rejected, and Date.MaxValue means the examine date is not used.
Option Strict On : Option Explicit On

''' <summary>
''' 審査NG一括更新画面クラス
''' </summary>
''' <remarks></remarks>
Public Class frm審査NG一括更新
    Inherits frm受付一括系ベース

    ''' <summary>
    ''' 対象になる進捗状況であるか返す
    ''' </summary>
    ''' <param name="intProgress">進捗状況</param>
    ''' <returns>True:可能　False:不可</returns>
    ''' <remarks></remarks>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        ' The enum is compared numerically, so progress values 0 through 5 inclusive are targets;
        ' for example -1 or 6 returns False.
        If intProgress < 0 OrElse intProgress > 5 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' モード色に応じて画像を反映する
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SetModeImage()
        ' ColorMode selects the index into both image tables, so operation buttons and the two
        ' calendar buttons change colour together.
        Dim index As frm受付系画面ベース.ColorModeIndex = Me.ColorMode
        Me.btn戻る.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(index)
        Me.btn登録.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(index)
        Me.btn全件クリア.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(index)
        Me.btn削除.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(index)
        Me.btnバーコードファイル読込.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(index)

        Me.btnAcceptDate.BackgroundImage = Me.IMAGE_COMMON_BUTTON_BACK(index)
        Me.btnExamineDate.BackgroundImage = Me.IMAGE_COMMON_BUTTON_BACK(index)
    End Sub

    ''' <summary>
    ''' カレンダー呼び出し
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnCalendar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
                btnAcceptDate.Click, btnExamineDate.Click
        Dim targetText As TextBoxDate = Nothing             '対象書込テキストボックス
        ' One handler serves both calendar buttons, and sender picks the date box to write to; any
        ' other sender leaves before a dialog is created.
        If sender.Equals(btnAcceptDate) Then
            targetText = Me.txtAcceptDate
        ElseIf sender.Equals(btnExamineDate) Then
            targetText = Me.txtExamineDate
        Else
            Exit Sub
        End If
        Dim strInputDate As String = targetText.Text.Trim
        ' Date.Now is only a fallback for TryParse; the dialog receives a date only when the box
        ' text parses, otherwise it keeps its own default.
        Dim datSetDate As Date = Date.Now
        Dim frm As frmカレンダー = New frmカレンダー
        If C日付.TryParse(strInputDate, datSetDate) Then
            frm.選択日付 = datSetDate
        End If

        ' Cancelling leaves the box text unchanged; on OK the chosen date is written back in
        ' Japanese-era format.
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            '選択されたら日付を反映してあげる
            targetText.Text = C日付.和暦変換(frm.選択日付, "gy年M月d日")
        End If

        ' The dialog is disposed on both the OK and cancel paths.
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' 「戻る」ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 「登録」ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btn登録_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn登録.Click
        ' GetUpdateCount fills both counts; the second counts rows that will be sent back to
        ' examination NG, and the confirmation text depends on it.
        Dim intTotalCount As Integer = 0            '登録対象件数
        Dim intONGCount As Integer = 0              '申請OK（審査OK）を含んでいる
        '更新対象件数を取得
        Me.GetUpdateCount(Me.dgv一覧, intTotalCount, intONGCount)

        ' With no rows to register the click does nothing and shows no message.
        If intTotalCount <= 0 Then
            '登録対象がない
            Exit Sub
        End If
        'DB更新用のデータをセットしておく
        Dim infInput As DataUpdateSetTemp = New DataUpdateSetTemp
        '事由コード
        infInput.事由コードS = Me.GetValueCombobox(Me.cmbReason, Me.lblH_Reason)
        ' An empty reason code stops registration before any date is checked.
        If String.IsNullOrEmpty(infInput.事由コードS) Then
            Exit Sub
        End If
        '受付日
        infInput.受付日D = getValueAcceptDate()
        ' MinValue is the failure sentinel from getValueAcceptDate, which has already shown its
        ' message and selected the box.
        If infInput.受付日D = Date.MinValue Then
            Exit Sub
        End If
        '審査日
        infInput.審査日D = getValueExamineDate()
        ' A hidden examine-date box returns MaxValue, which passes this check; only MinValue,
        ' meaning invalid input, stops here.
        If infInput.審査日D = Date.MinValue Then
            Exit Sub
        End If
        'ここからは確認メッセージを作る処理
        Dim strQMessage As String = "審査NG一括登録を行います。"
        ' "よろしいですか" is added only when nothing is sent back; otherwise the closing question using
        ' the 登録 button caption is added at the end instead.
        If intONGCount <= 0 Then
            '差し戻すものが０なら「よろしいですか」を表示
            strQMessage = strQMessage & "よろしいですか？"
        End If
        ' The reason text can be cast safely here because a non-empty reason code was required
        ' above.
        strQMessage = strQMessage & vbCrLf _
                                & vbCrLf _
                                & "    不備理由： " _
                                & CType(Me.cmbReason.SelectedItem, ComboItemString).Display
        ' StrConv Wide turns the digits full-width; for example 12 rows appear as "１２件".
        strQMessage = strQMessage & vbCrLf _
                                & "     登録件数： " _
                                & StrConv(intTotalCount.ToString, VbStrConv.Wide, 0) _
                                & "件"
        If intONGCount > 0 Then
            '差し戻すものがあったらその件数を表示
            strQMessage = strQMessage & vbCrLf _
                                    & vbCrLf _
                                    & "状態が「審査NG」に差し戻されるものが" _
                                    & StrConv(intONGCount.ToString, VbStrConv.Wide, 0) _
                                    & "件含まれています。"
            '最後に確認
            strQMessage = strQMessage & vbCrLf _
                        & Me.btn登録.Text.Trim & "を実行しますか？"
        End If

        ' If the user declines, the method returns without updating anything.
        If Me.MessageQuestion(strQMessage, False) = False Then
            Exit Sub
        End If
        '登録処理
        Dim infResult As Boolean = Me.UpdateAction(infInput)
        ' The success message appears only when UpdateAction returns True; failure messages come
        ' from the update path.
        If infResult Then
            Me.MessageInformation("審査NG一括更新しました。")
        End If
    End Sub

    ''' <summary>
    ''' 「全件クリア」ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btn全件クリア_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn全件クリア.Click
        ' Clearing discards every listed row, so the user is asked first.
        If Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") = False Then
            Exit Sub
        End If
        'データを削除する
        Me.InitializeListData()
        Me.ShowCount(Me.lblCount)
        'バーコードクリア
        Me.txtBarcode.Text = String.Empty
        Me.txtBarcode.Focus()
        '事由コードのコンボをクリア
        Me.cmbReason.SelectedIndex = -1
        ' Resetting to -1 raises SelectedIndexChanged, but that handler ignores indexes not above
        ' 0. Focus ends on the reason combo.
        Me.cmbReason.Focus()
    End Sub

    ''' <summary>
    ''' 「削除」ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        ' The count label is refreshed after the row is removed so it matches the list.
        Me.DeleteSelectRow(Me.dgv一覧)
        Me.ShowCount(Me.lblCount)
    End Sub

    ''' <summary>
    ''' 「バーコードファイル読込」ボタンクリック
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnバーコードファイル読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnバーコードファイル読込.Click
        'バーコードファイルの読込をおこなう
        Me.ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
        ' Refreshes the count after the Shift_JIS barcode file is read; the empty path and 0
        ' argument are passed to ReadBarcodeFileCsv as they stand.
        Me.ShowCount(Me.lblCount)
    End Sub


    ''' <summary>
    ''' 事由コードの選択が行われた際のイベントハンドラ
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">System.EventArgs</param>
    ''' <remarks></remarks>
    Private Sub cmbReason_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReason.SelectedIndexChanged
        ' Index 0 is excluded. For later items, the barcode text is selected so the next scan
        ' overwrites it.
        If Me.cmbReason.SelectedIndex > 0 Then
            Me.txtBarcode.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' 読み込み時の処理
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        '個人情報系フォント
        Me.SetFontFamilyForPersonName()
        '氏名一覧と現住所一覧にもフォントをセット
        Me.SetFontForPersonNameList(Me.col氏名)
        Me.SetFontForPersonNameList(Me.col現住所)

        ' The title is prefixed with the system-mode text.
        Me.Text = Me.ModeTitleText & " " & Me.Text      'タイトルにシステムモードをつける

        ' Hands the list, buttons, barcode label and the two search-method radio buttons to the
        ' base class set-up.
        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)
        '表示初期化
        'バーコードテキストクリア
        Me.txtBarcode.Text = String.Empty
        '受付日は本日日付
        Me.txtAcceptDate.Text = C日付.和暦変換(Date.Now(), "gy年M月d日")
        '審査日入力モードの切り替え
        Dim usedExamineDate As Boolean = Me.IsUseInputExamineDate
        ' This visibility later controls getValueExamineDate: when the box is hidden it returns
        ' MaxValue and the server time is used.
        Me.lblH_ExamineDate.Visible = usedExamineDate
        Me.txtExamineDate.Visible = usedExamineDate
        Me.btnExamineDate.Visible = usedExamineDate
        If usedExamineDate Then
            '審査日入力モードなら受付日と同一に
            Me.txtExamineDate.Text = Me.txtAcceptDate.Text
        Else
            '入力させないモードならクリア
            Me.txtExamineDate.Text = String.Empty
        End If
        'バーコードファイル読込ボタンの可否
        Me.btnバーコードファイル読込.Visible = Me.IsUseReadBarcodeFile
        '事由コード
        Me.SetReasonCombobox(ReasonItemKind.不備理由I, Me.cmbReason, Me.lblH_Reason)
    End Sub

    ''' <summary>
    ''' キー入力が行われた時
    ''' </summary>
    ''' <param name="sender">イベント発行コントロール</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
        ' Only Enter runs the search and refreshes the count; other keys pass through to the box.
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ControlChars.Cr
                '改行コードを受付
                Me.DoSearch(Me.txtBarcode)
                Me.ShowCount(Me.lblCount)
        End Select
    End Sub

    ''' <summary>
    ''' 画面で入力された値の取得＆チェック
    ''' </summary>
    ''' <returns>Dateオブジェクト(成功時)</returns>
    ''' <remarks></remarks>
    Private Function getValueAcceptDate() As Date
        ' A hidden accept-date box yields MinValue, which btn登録_Click treats as a stop, unlike the
        ' examine date.
        If Me.txtAcceptDate.Visible = False Then
            Return Date.MinValue
        End If
        Dim acceptDateString As String = Me.txtAcceptDate.Text.Trim
        ' The checks run empty, then parse, then base date. Each failure shows a message, selects
        ' the box and returns MinValue.
        If acceptDateString.Length < 1 Then
            '入力なし
            Me.MessageExclamation(Me.lblH_AcceptDate.Text & "を入力してください。")
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If
        Dim acceptDate As Date = Date.MinValue
        If C日付.TryParse(acceptDateString, acceptDate) = False Then
            '受付日フォーマットエラー
            Me.MessageExclamation("日付として使用できない形式の" & Me.lblH_AcceptDate.Text & "が入力されています。")
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If
        ' The comparison is strict, so a date equal to DATE_DATUM is accepted.
        If acceptDate < Me.DATE_DATUM Then
            '基準日以前
            Me.MessageExclamation(C日付.和暦変換(Me.DATE_DATUM, "gy年M月d日") & "より前の" & Me.lblH_AcceptDate.Text & "は登録できません。")
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If
        Return acceptDate
    End Function

    ''' <summary>
    ''' 画面で入力された値の取得＆チェック
    ''' </summary>
    ''' <returns>Dateオブジェクト(成功時)</returns>
    ''' <remarks></remarks>
    Private Function getValueExamineDate() As Date
        If Me.txtExamineDate.Visible = False Then
            ' MaxValue means "not entered on screen", and UpdateData's range check turns it into
            ' server time.
            Return Date.MaxValue
        End If
        Dim examineDateString As String = Me.txtExamineDate.Text.Trim
        If examineDateString.Length < 1 Then
            '入力なし
            Me.MessageExclamation(Me.lblH_ExamineDate.Text & "を入力してください。")
            Me.txtExamineDate.Select()
            Return Date.MinValue
        End If
        Dim examineDate As Date = Date.MinValue
        If C日付.TryParse(examineDateString, examineDate) = False Then
            '審査日フォーマットエラー
            Me.MessageExclamation("日付として使用できない形式の" & Me.lblH_ExamineDate.Text & "が入力されています。")
            Me.txtExamineDate.Select()
            Return Date.MinValue
        End If
        ' Same rules as the accept date: a date earlier than DATE_DATUM is rejected, and an equal
        ' date is accepted.
        If examineDate < Me.DATE_DATUM Then
            '基準日以前
            Me.MessageExclamation(C日付.和暦変換(Me.DATE_DATUM, "gy年M月d日") & "より前の" & Me.lblH_ExamineDate.Text & "は登録できません。")
            Me.txtExamineDate.Select()
            Return Date.MinValue
        End If
        Return examineDate
    End Function

    ''' <summary>
    ''' データ１件を更新する
    ''' </summary>
    ''' <param name="infInput">入力値（フォームの値）</param>
    ''' <param name="infTarget">実DBへのアクセス結果</param>
    ''' <returns>True:成功　False:失敗</returns>
    ''' <remarks></remarks>
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean

        Dim blnResult As Boolean                    '処理結果

        ' Progress read before the update decides whether the accept date, location and terminal
        ' are written.
        Dim blnUpdateAccept As Boolean = Me.IsUpdateAccept(infTarget.進捗状況I)      '受付更新系である
        'SQL文生成
        Dim strSQL As String = "UPDATE " _
                        & gobjDBRelate.TableAccept("定額給付情報")
        '進捗ステータスを求める
        Dim nextProgress As ProgressCode = Me.GetValueProgress(ProgressCode.審査P, infTarget)
        ' Three branches. None keeps the current progress flag. ResultRescission writes state 5
        ' and result '4' as literals. Any other value writes the new progress plus the accept,
        ' examine and reason fields.
        If nextProgress = ProgressCode.None Then
            '現在の進捗状況を引き継ぐ
            strSQL = strSQL & " SET [状態フラグ]=" & CInt(infTarget.進捗状況I).ToString
        ElseIf nextProgress = ProgressCode.ResultRescission Then
            '再審査
            strSQL = strSQL & " SET [状態フラグ]=" & (5).ToString _
                            & ",[審査結果]='" & (4).ToString & "'"
        Else
            '進捗状況を更新
            strSQL = strSQL & " SET [状態フラグ]=" & CInt(nextProgress).ToString
            '受付日時、及び審査日時
            '■■■■■■■■
            '■受付処理■ ----------------------
            '■■■■■■■■
            If System.DateTime.Compare(infInput.受付日D, Date.MinValue) <> 0 Then
                'MinValueでなければ更新
                If blnUpdateAccept Then
                    ' Accept fields are written only for a real accept date on accept-type
                    ' progress. Single quotes in the terminal name are doubled to keep the SQL
                    ' literal intact.
                    strSQL = strSQL & ",[受付日]=" & CDB.To日付型(infInput.受付日D)
                    strSQL = strSQL & ",[受付場所コード]='" & mdlメイン.g受付場所コード & "'"
                    strSQL = strSQL & ",[受付端末]='" & mdlメイン.gobjIni情報.端末名称.Replace("'", "''") & "'"
                End If
            End If
            '■■■■■■■■
            '■審査処理■ ----------------------
            '■■■■■■■■
            If nextProgress = ProgressCode.審査P Then
                ' The strict range test accepts only a date actually entered on screen, excluding
                ' both sentinels.
                If System.DateTime.Compare(infInput.審査日D, Date.MaxValue) < 0 AndAlso _
                    System.DateTime.Compare(infInput.審査日D, Date.MinValue) > 0 Then
                    '■画面から受信されている場合
                    '時刻付き審査日を生成
                    Dim objWK As System.DateTime = System.DateTime.Now() '現在時刻（H,M,S,MSのみ使用）
                    ' The day comes from the input and the time of day from the local clock; an
                    ' entered day with a clock of 14:05:09.123 gives that day at 14:05:09.123.
                    Dim examineDateTime As System.DateTime = infInput.審査日D.Date
                    examineDateTime = examineDateTime.AddHours(objWK.Hour)
                    examineDateTime = examineDateTime.AddMinutes(objWK.Minute)
                    examineDateTime = examineDateTime.AddSeconds(objWK.Second)
                    examineDateTime = examineDateTime.AddMilliseconds(objWK.Millisecond)
                    ' 審査日
                    strSQL = strSQL & ",[審査日]=" & CDB.To日付型(infInput.審査日D)
                    ' 審査日時
                    strSQL = strSQL & ",[審査日時]=" & mdlメイン.gobjDBRelate.GetSqlDateTimeValue(examineDateTime)

                Else
                    '■インプットが未設定（=画面で入力無し）の場合、サーバ時刻を使用
                    strSQL = strSQL & ",[審査日]=" & CDB.To日付型(Me.mServerNow)
                    ' With no screen date, both columns take server-side time rather than this
                    ' PC's clock.
                    strSQL = strSQL & ",[審査日時]=" & Me.SQL_SERVER_NOW
                End If
                '審査結果
                strSQL = strSQL & ",[審査結果]='" & (1).ToString & "'"
            End If
            '不備理由
            strSQL = strSQL & ",[不備理由]='" & Replace(infInput.事由コードS, "'", "''") & "'"
        End If

        '給付額計・世帯人数
        If Not infTarget.給付額I Is Nothing Then
            '値がNULLの場合更新をしない
            strSQL = strSQL & ",[給付額計]=" & Me.GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B).ToString            '給付額計
            ' Both amount columns are recalculated only when 給付額I is not Nothing; otherwise they
            ' are left unchanged.
            strSQL = strSQL & ",[世帯人数]=" & Me.GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, infTarget.個人不支給B).ToString                            '世帯人数
        End If

        ' The key is system mode, nationality class and household code, so one statement updates
        ' one household's rows.
        strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString
        strSQL = strSQL & " AND [国籍区分]=" & infTarget.国籍区分I.ToString
        strSQL = strSQL & " AND [世帯コード]=" & infTarget.世帯コードL.ToString
        strSQL = strSQL & ";"

        ' On failure the database error text is shown and the history write is skipped.
        blnResult = gobjDB.DbExecute(strSQL, 60)
        If Not blnResult Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        '更新履歴に書込
        If blnResult Then
            ' History is written only after a successful UPDATE. A history failure makes the
            ' method return False even though the UPDATE has already run.
            blnResult = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If Not blnResult Then
                Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If

        Return blnResult
    End Function

End Class

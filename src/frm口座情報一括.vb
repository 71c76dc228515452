''' <summary>
''' Batch form for the account-information step: households are gathered into the dgv一覧 grid by
''' barcode entry, a Shift_JIS barcode CSV or the auto-read button. Registering counts the rows,
''' checks the acceptance date, asks for confirmation and passes the date to the base class's
''' UpdateAction. The UpdateData override then writes one household: it picks the new state flag,
''' adds the acceptance and review fields that apply, and records a history entry. IsTargetProgress
''' and SetModeImage are the other overrides that adapt the shared batch base to this screen.
''' </summary>
Public Class frm口座情報一括
    Inherits frm受付一括系ベース

    ''' <summary>
    ''' Rows qualify when their progress code is 0 through 6, or is 辞退P; for example -1 is rejected
    ''' unless it equals 辞退P. The ByRef argument is only read.
    ''' </summary>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        If CInt(intProgress) < 0 OrElse CInt(intProgress) > 6 Then
            If intProgress <> ProgressCode.辞退P Then
                Return False
            End If
        End If
        Return True
    End Function

    Protected Overrides Sub SetModeImage()
        ' The ColorMode value indexes the shared image arrays, so every button takes the
        ' background for the current mode.
        Dim intAryIndex As frm受付系画面ベース.ColorModeIndex = Me.ColorMode

        Me.btnAcceptDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(intAryIndex)
        Me.btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intAryIndex)
        Me.btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intAryIndex)
        Me.btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intAryIndex)
        Me.btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intAryIndex)
        Me.btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intAryIndex)
        Me.btn自動読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intAryIndex)

        Me.btnAcceptDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(intAryIndex)
    End Sub

    ''' <summary>
    ''' カレンダーボタン押下
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベントデータ</param>
    Private Sub btnCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptDate.Click
        Dim txt As TextBoxDate = Nothing
        If sender.Equals(Me.btnAcceptDate) Then
            txt = Me.txtAcceptDate
            Dim txtStr As String = txt.Text.Trim
            Dim dtCalendar As Date = Date.Now
            Dim frmCalendar As New frmカレンダー()
            ' The calendar opens on the typed date only when it parses; otherwise 選択日付 keeps
            ' whatever default the calendar form sets.
            If C日付.TryParse(txtStr, dtCalendar) Then
                frmCalendar.選択日付 = dtCalendar
            End If

            If frmCalendar.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' Uses the same era format as Form_Load, so the text box stays in one display
                ' style.
                txt.Text = C日付.和暦変換(frmCalendar.選択日付, "gy年M月d日")
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frmCalendar.Dispose()
            frmCalendar = Nothing
        End If
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub btn登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn登録.Click
        Dim intUpdate As Integer = 0
        Dim intFinish As Integer = 0
        ' Fills the count of rows to update and, of those, the rows whose state will go back to
        ' 口座入力.
        Me.GetUpdateCount(Me.dgv一覧, intUpdate, intFinish)
        ' With no rows to update, the button does nothing and shows no message.
        If intUpdate <= 0 Then Exit Sub
        Dim udtUpdate As New DataUpdateSetTemp
        udtUpdate.受付日D = Me.getValueAcceptDate()
        ' MinValue means the date check failed and has already shown its message and moved focus.
        If udtUpdate.受付日D = Date.MinValue Then Exit Sub

        Dim strMessage As String = "口座情報入力済み一括更新を行います。"
        ' The short question is used only when no rows are sent back; otherwise the question goes
        ' at the end, worded with the button caption.
        If intFinish <= 0 Then
            strMessage &= "よろしいですか？"
        End If
        strMessage &= vbCrLf & vbCrLf
        ' Counts are shown in full-width digits, for example 3 becomes "３", giving "更新件数： ３件".
        strMessage &= "     更新件数： " & StrConv(intUpdate.ToString(), VbStrConv.Wide) & "件"
        If intFinish > 0 Then
            strMessage &= vbCrLf & vbCrLf
            strMessage &= "状態が「口座入力」に差し戻されるものが" & StrConv(intFinish.ToString(), VbStrConv.Wide) & "件含まれています。"
            strMessage &= vbCrLf & Me.btn登録.Text.Trim & "を実行しますか？"
        End If
        If Me.MessageQuestion(strMessage, False) Then
            If Me.UpdateAction(udtUpdate) = True Then
                Me.MessageInformation("口座情報入力済み一括更新しました。")
            End If
        End If
    End Sub

    Private Sub btn全件クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn全件クリア.Click
        If Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") = True Then
            Me.InitializeListData()
            Me.txtBarcode.Text = String.Empty
            Me.txtBarcode.Focus()
        End If
    End Sub

    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Me.DeleteSelectRow(Me.dgv一覧)
    End Sub

    Private Sub btnバーコードファイル読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnバーコードファイル読込.Click
        Me.ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
    End Sub

    Private Sub btn自動読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn自動読込.Click
        If Me.MessageQuestion("現在一覧に表示されている内容はクリアされます。よろしいですか？") = False Then
            Exit Sub
        End If
        ' The list is cleared before auto-reading so that new rows do not mix with earlier ones.
        Me.InitializeListData()
        Me.txtAcceptDate.ActionLostFocus()
        Me.dgv一覧.Select()
        Me.AutoReadBankInfoData()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Me.SetFontFamilyForPersonName()
        Call Me.SetFontForPersonNameList(Me.col氏名)
        Call Me.SetFontForPersonNameList(Me.col現住所)
        ' The mode title is prefixed to the designer caption, once per load.
        Me.Text = Me.ModeTitleText & " " & Me.Text
        Me.InitializeControl(Me.dgv一覧,
                             Me.btn登録,
                             Me.btn削除,
                             Me.lblH_Barcode,
                             Me.rdoSearchWayBarcode,
                             Me.rdoSearchWayPersonNumber)

        Me.txtBarcode.Text = String.Empty
        ' The acceptance date defaults to today in the era format that getValueAcceptDate later
        ' parses.
        Me.txtAcceptDate.Text = C日付.和暦変換(Date.Now, "gy年M月d日")
        ' The file-import button appears only when IsUseReadBarcodeFile allows it.
        Me.btnバーコードファイル読込.Visible = Me.IsUseReadBarcodeFile
    End Sub

    Private Sub txtBarcode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
        ' Enter in the barcode box starts a lookup of the typed value.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.DoSearch(Me.txtBarcode)
        End If
    End Sub

    '''<summary>
    ''' 受付日の入力値を取得します
    ''' </summary>
    ''' <returns>取得出来た場合は指定年月日の Date構造体　エラーの場合は Date.MinValue</returns>
    ''' <remarks>妥当性チェックを行い、エラーの場合はメッセージを表示します</remarks>
    Private Function getValueAcceptDate() As Date
        ' A hidden date field returns MinValue with no message, so registration then quits
        ' silently.
        If Me.txtAcceptDate.Visible = False Then
            Return Date.MinValue
        End If
        '妥当性チェック：空白
        Dim txtStr As String = Me.txtAcceptDate.Text.Trim
        If txtStr.Length < 1 Then
            Me.MessageExclamation(Me.lblH_AcceptDate.Text & "を入力してください。")
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If
        '妥当性チェック：値の正当性検証
        Dim datVal As Date = Date.MinValue
        If Not C日付.TryParse(txtStr, datVal) Then
            Me.MessageExclamation("日付として使用できない形式の" & Me.lblH_AcceptDate.Text & "が入力されています。")
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If
        '妥当性チェック：値の有効範囲
        If datVal < DATE_DATUM Then
            Me.MessageExclamation(C日付.和暦変換(DATE_DATUM, "gy年M月d日") & "より前の" & Me.lblH_AcceptDate.Text & "は登録できません。")
            Me.txtAcceptDate.Select()
            Return Date.MinValue
        End If
        Return datVal
    End Function

    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean
        ' Computed from the state before the update; it decides whether the acceptance fields may
        ' be written.
        Dim blnUpdateAccept As Boolean = Me.IsUpdateAccept(infTarget.進捗状況I)
        Dim strSql As String = "UPDATE "
        strSql &= Me.TableAccept("定額給付情報")
        Dim progNew As ProgressCode = Me.GetValueProgress(ProgressCode.口座登録P, infTarget)
        ' None keeps the current state flag, so the statement can still change only the payment
        ' totals below.
        If progNew = ProgressCode.None Then
            strSql &= " SET [状態フラグ]=" & CInt(infTarget.進捗状況I).ToString()
        Else
            If progNew = ProgressCode.ResultRescission Then
                ' The rescission case writes the fixed flag 5 and result '4' and skips the
                ' acceptance and review fields.
                strSql &= " SET [状態フラグ]=" & "5" & ",[審査結果]='" & "4" & "'"
            Else
                strSql &= " SET [状態フラグ]=" & CInt(progNew).ToString()
                ' Acceptance date, place and terminal are written only when a date was given and
                ' IsUpdateAccept allows it.
                If infInput.受付日D <> Date.MinValue Then
                    If blnUpdateAccept Then
                        strSql &= ",[受付日]=" & CDB.To日付型(infInput.受付日D)
                        strSql &= ",[受付場所コード]='" & g受付場所コード & "'"
                        ' Single quotes in the terminal name are doubled so that the SQL string
                        ' literal stays intact.
                        strSql &= ",[受付端末]='" & gobjIni情報.端末名称.Replace("'", "''") & "'"
                    End If
                End If

                If progNew = ProgressCode.口座登録P Then
                    strSql &= ",[審査結果]='" & "0" & "'"
                    strSql &= ",[給付方法]='1'"
                    strSql &= ",[口座情報登録日]=" & CDB.To日付型(Me.mServerNow)
                    ' The review date and time are filled only when none is stored yet, so an
                    ' earlier review date is kept.
                    If infTarget.審査日D = Date.MinValue Then
                        strSql &= ",[審査日]=" & CDB.To日付型(Me.mServerNow)
                        strSql &= ",[審査日時]=" & SQL_SERVER_NOW
                    End If
                End If
            End If
        End If
        ' Totals are recomputed only when 給付額I is present; each appended part starts with a comma
        ' after the SET clause that every branch writes.
        If (Not infTarget.給付額I Is Nothing) Then
            strSql &= ",[給付額計]=" & GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B).ToString()
            strSql &= ",[世帯人数]=" & GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, infTarget.個人不支給B).ToString()
        End If
        ' The WHERE clause matches on system mode, nationality class and household code, so each
        ' call targets one household's rows.
        strSql &= " WHERE [種別コード]=" & gSystemMode.ToString()
        strSql &= " AND [国籍区分]=" & infTarget.国籍区分I.ToString()
        strSql &= " AND [世帯コード]=" & infTarget.世帯コードL.ToString()
        strSql &= ";"
        Dim blnRtn As Boolean = gobjDB.DbExecute(strSql, 60)
        ' A failed UPDATE is reported with the database error text and returns False.
        If blnRtn = False Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        If blnRtn = True Then
            ' History is written only after the UPDATE succeeds; if it fails, False is returned,
            ' but the UPDATE already run is not undone here.
            blnRtn = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If blnRtn <> True Then
                Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If

        Return blnRtn
    End Function

End Class

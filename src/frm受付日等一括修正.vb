''' <summary>
''' Lets the operator build a list of household records in a grid and then write a reception date,
''' an examination date and a bank-info registration date to all of them in one step. The register
''' handler first counts the rows that can change. It then reads each date box through
''' getInputValueDate, which returns Date.MinValue for "not entered" and Date.MaxValue for
''' "rejected". After the operator confirms, it hands the values to UpdateAction. UpdateData is the
''' override that writes one target household and logs its history. Three flags, reset on load and
''' on clear-all, make sure each date box is filled with today's date only on its first focus.
''' </summary>
Public Class frm受付日等一括修正

    ''' <summary>
    ''' Chooses the backgrounds by the current color mode: the four action buttons get the operate
    ''' image and the three calendar buttons get the common image.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim mode As frm受付系画面ベース.ColorModeIndex = Me.ColorMode
        Me.btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.btnAcceptDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
        Me.btnExamineDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
        Me.btnRegBankInfoDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
    End Sub

    'カレンダーボタンクリック
    Private Sub btnCalendar_Click(sender As Object, e As EventArgs) Handles btnAcceptDate.Click, btnExamineDate.Click, _
                                                                                btnRegBankInfoDate.Click
        ' Pairs the clicked calendar button with its date box; any other sender returns without
        ' opening a calendar.
        Dim txtTarget As TextBoxDate = Nothing

        If sender.Equals(btnAcceptDate) Then
            txtTarget = Me.txtAcceptDate
        ElseIf sender.Equals(btnExamineDate) Then
            txtTarget = Me.txtExamineDate
        ElseIf sender.Equals(btnRegBankInfoDate) Then
            txtTarget = Me.txtRegBankInfoDate
        Else
            Return
        End If

        Dim strOldDate As String = txtTarget.Text.Trim
        Dim selectedDate As Date = Date.Now

        ' Only an existing text that parses is passed to the calendar as its start date; otherwise
        ' the calendar keeps its own default.
        Dim frm As New frmカレンダー

        '変更前の値があればカレンダーの初期値とする
        If C日付.TryParse(strOldDate, selectedDate) Then
            frm.選択日付 = selectedDate
        End If

        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The date is written back only on OK, in Japanese era format; cancelling leaves the
            ' box unchanged.
            txtTarget.Text = C日付.和暦変換(frm.選択日付, "gy年M月d日")
        End If

        ' The form is disposed here because a form shown with ShowDialog is not disposed when it
        ' closes.
        frm.Dispose()
        frm = Nothing

    End Sub

    Private Sub btn戻る_Click(sender As Object, e As EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 登録処理。
    ''' </summary>
    Private Sub btn登録_Click(sender As Object, e As EventArgs) Handles btn登録.Click

        Dim intIncludeDiff As Integer = 0   '対象のうち、変更対象となるものの数
        Dim intTotalDiff As Integer = 0     '対象のうち、比較をされたものの数

        GetUpdateCount(dgv一覧, intIncludeDiff, intTotalDiff)

        '変更対象数が０件の場合処理を終了
        If intIncludeDiff <= 0 Then
            ' When no row would change, the handler returns without any message.
            Return
        End If

        Dim inf更新値 As New DataUpdateSetTemp

        ' The fields are checked in order, and the first rejected one stops the rest. Its message
        ' and focus were already handled by getInputValueDate, so this only returns.
        inf更新値.受付日D = Me.getInputValueDate(Me.txtAcceptDate, Me.lblH_AcceptDate.Text)
        If inf更新値.受付日D = Date.MaxValue Then Return

        inf更新値.審査日D = Me.getInputValueDate(Me.txtExamineDate, Me.lblH_ExamineDate.Text)
        If inf更新値.審査日D = Date.MaxValue Then Return

        inf更新値.口座情報登録日D = Me.getInputValueDate(Me.txtRegBankInfoDate, Me.lblH_RegBankInfoDate.Text)
        If inf更新値.口座情報登録日D = Date.MaxValue Then Return

        If inf更新値.受付日D = Date.MinValue AndAlso _
           inf更新値.審査日D = Date.MinValue AndAlso _
           inf更新値.口座情報登録日D = Date.MinValue Then
            ' All three dates are MinValue when every box is blank or hidden, and at least one
            ' date is required.
            Me.MessageExclamation("日付を入力してください。")
            Return
        End If

        ' The confirmation lists only the dates that will be set, each indented with full-width
        ' spaces and shown in era format.
        Dim strMessage As String = "受付日等の一括登録を行います。よろしいですか？"

        If inf更新値.受付日D <> Date.MinValue Then
            strMessage = strMessage & vbNewLine & _
                          "　　" & Me.lblH_AcceptDate.Text & "： " & C日付.和暦変換(inf更新値.受付日D, "gy年M月d日")
        End If
        If inf更新値.審査日D <> Date.MinValue Then
            strMessage = strMessage & vbNewLine & _
                          "　　" & Me.lblH_ExamineDate.Text & "： " & C日付.和暦変換(inf更新値.審査日D, "gy年M月d日")
        End If
        If inf更新値.口座情報登録日D <> Date.MinValue Then
            strMessage = strMessage & vbNewLine & _
                          "　　" & Me.lblH_RegBankInfoDate.Text & "： " & C日付.和暦変換(inf更新値.口座情報登録日D, "gy年M月d日")
        End If

        ' The count is converted to full-width digits, so 12 becomes "１２件".
        strMessage = strMessage & vbNewLine & _
                      "    登録件数： " & StrConv(intIncludeDiff.ToString, VbStrConv.Wide) & "件"

        '確認ダイアログ
        If Me.MessageQuestion(strMessage, False) Then

            '更新処理実行
            Dim blnRet As Boolean = UpdateAction(inf更新値)
            ' Only success is reported here; a False result shows nothing further in this handler.
            If blnRet Then
                Me.MessageInformation("審査OK一括更新しました。")
            End If
        End If

    End Sub

    Private Sub btn全件クリア_Click(sender As Object, e As EventArgs) Handles btn全件クリア.Click

        ' After confirmation this empties the list, the count, the barcode and the dates, and it
        ' clears the flags so the next focus fills in today's date again.
        If Not Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then Return
        Me.InitializeListData()
        Me.ShowCount(lblCount)

        Me.txtBarcode.Text = String.Empty
        Me.txtBarcode.Focus()

        Me.txtAcceptDate.Text = String.Empty
        Me.txtExamineDate.Text = String.Empty
        Me.txtRegBankInfoDate.Text = String.Empty

        mIsSetAcceptDate = False
        mIsSetExamineDate = False
        mIsSetRegBankInfoDate = False

    End Sub

    Private Sub btn削除_Click(sender As Object, e As EventArgs) Handles btn削除.Click
        ' Removes the selected row and then refreshes the count label so it matches the grid.
        Me.DeleteSelectRow(Me.dgv一覧)
        Me.ShowCount(lblCount)
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.SetFontFamilyForPersonName()
        Me.SetFontForPersonNameList(Me.col氏名)
        Me.SetFontForPersonNameList(Me.col現住所)

        ' Puts the mode title in front of the caption set in the designer, separated by a space.
        Me.Text = ModeTitleText & " " & Me.Text

        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)

        Me.txtBarcode.Text = String.Empty
        Me.txtAcceptDate.Text = String.Empty
        Me.txtExamineDate.Text = String.Empty
        Me.txtRegBankInfoDate.Text = String.Empty

        mIsSetAcceptDate = False
        mIsSetExamineDate = False
        mIsSetRegBankInfoDate = False

    End Sub

    Private Sub txtBarcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarcode.KeyPress
        ' Enter in the barcode box runs the search and then updates the row count.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.DoSearch(Me.txtBarcode)
            Me.ShowCount(lblCount)
        End If

    End Sub

    ''' <summary>
    ''' Each flag becomes True after its date box first gets focus. Without it, emptying a box on
    ''' purpose would refill it with today's date on the next focus.
    ''' </summary>
    Private mIsSetAcceptDate As Boolean
    Private mIsSetExamineDate As Boolean
    Private mIsSetRegBankInfoDate As Boolean

    'ユーザーが初めてフォーカスを設定したときに、日付入力項目ならば初期値を設定する
    Private Sub txtDate_GotFocus(sender As Object, e As EventArgs) Handles txtAcceptDate.GotFocus, txtExamineDate.GotFocus, _
                                                                           txtRegBankInfoDate.GotFocus
        ' Today's date is filled in only when the box is empty, but the flag is set either way, so
        ' a value that is already there is never replaced.
        If sender.Equals(txtAcceptDate) Then

            If mIsSetAcceptDate Then Return

            If String.IsNullOrEmpty(Me.txtAcceptDate.Text.Trim) Then
                Me.txtAcceptDate.Text = C日付.和暦変換(Date.Now, "gy年M月d日")
            End If

            mIsSetAcceptDate = True

        ElseIf sender.Equals(txtExamineDate) Then

            If mIsSetExamineDate Then Return

            If String.IsNullOrEmpty(Me.txtExamineDate.Text.Trim) Then
                Me.txtExamineDate.Text = C日付.和暦変換(Date.Now, "gy年M月d日")
            End If

            mIsSetExamineDate = True

        ElseIf sender.Equals(txtRegBankInfoDate) Then

            If mIsSetRegBankInfoDate Then Return

            If String.IsNullOrEmpty(Me.txtRegBankInfoDate.Text.Trim) Then
                Me.txtRegBankInfoDate.Text = C日付.和暦変換(Date.Now, "gy年M月d日")
            End If

            mIsSetRegBankInfoDate = True

        End If

    End Sub

    ''' <summary>
    ''' 日付型項目入力値チェック処理
    ''' </summary>
    ''' <param name="txtDateInput">日付項目コントロール</param>
    ''' <param name="strDateName">エラーメッセージ表示用項目名</param>
    ''' <returns>入力された日付（未入力時は Date.MinValue、エラー時は Date.MaxValue）</returns>
    Private Function getInputValueDate(ByRef txtDateInput As TextBoxDate, ByRef strDateName As String) As Date

        ' A hidden box counts as not entered, so it never causes an error or an update.
        If txtDateInput.Visible = False Then Return Date.MinValue

        Dim value As String = txtDateInput.Text.Trim()

        ' A blank box returns MinValue, which callers treat as "leave this date unchanged".
        If String.IsNullOrEmpty(value) Then Return Date.MinValue

        Dim result As Date = Date.MinValue

        ' MaxValue marks a rejected entry; the message has been shown and the box reselected
        ' before the caller checks for it.
        If Not C日付.TryParse(value, result) Then
            Me.MessageExclamation("日付として使用できない形式の" & strDateName & "が入力されています。")
            txtDateInput.Select()
            Return Date.MaxValue
        End If

        ' DATE_DATUM is the lower bound, and the message shows that bound in era format.
        If result < DATE_DATUM Then
            Me.MessageExclamation(C日付.和暦変換(DATE_DATUM, "gy年M月d日") & "より前の" & strDateName & "は登録できません。")
            txtDateInput.Select()
            Return Date.MaxValue
        End If

        Return result

    End Function

    ''' <summary>
    ''' A column goes into the SET list only when the input holds a real date and the target's
    ''' current value for it is not MinValue.
    ''' </summary>
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean

        Dim result As Boolean = True

        Dim bln受付日 As Boolean = If(infInput.受付日D = Date.MaxValue OrElse _
                                    infInput.受付日D = Date.MinValue OrElse _
                                    infTarget.受付日D = Date.MinValue, False, True)
        Dim bln審査日 As Boolean = If(infInput.審査日D = Date.MaxValue OrElse _
                                    infInput.審査日D = Date.MinValue OrElse _
                                    infTarget.審査日D = Date.MinValue, False, True)
        Dim bln口座情報登録日 As Boolean = If(infInput.口座情報登録日D = Date.MaxValue OrElse _
                                     infInput.口座情報登録日D = Date.MinValue OrElse _
                                     infTarget.口座情報登録日D = Date.MinValue, False, True)

        ' When no column qualifies, nothing is executed or logged and the function returns True.
        If bln受付日 OrElse bln審査日 OrElse bln口座情報登録日 Then

            Dim strValue As String = Nothing

            If bln受付日 Then

                ' strValue starts as Nothing, so the first column gets no leading comma. With
                ' reception and bank dates set it becomes "[受付日]=…,[口座情報登録日]=…".
                If Not String.IsNullOrEmpty(strValue) Then
                    strValue &= ","
                End If

                '受付日
                strValue = strValue & "[受付日]=" & CDB.To日付型(infInput.受付日D)

            End If

            If bln審査日 Then

                ' dt2 is the chosen examination day at the current time of day; an input day with
                ' a clock of 14:05:30.250 becomes that day at 14:05:30.250.
                Dim dt As Date = Date.Now
                Dim dt2 As Date

                dt2 = infInput.審査日D.Date
                dt2 = dt2.AddHours(dt.Hour)
                dt2 = dt2.AddMinutes(dt.Minute)
                dt2 = dt2.AddSeconds(dt.Second)
                dt2 = dt2.AddMilliseconds(dt.Millisecond)

                If Not String.IsNullOrEmpty(strValue) Then
                    strValue &= ","
                End If

                '審査年月日
                strValue = strValue & "[審査日]=" & CDB.To日付型(infInput.審査日D)

                '審査日時
                strValue = strValue & ",[審査日時]=" & gobjDBRelate.GetSqlDateTimeValue(dt2)

            End If

            If bln口座情報登録日 Then

                If Not String.IsNullOrEmpty(strValue) Then
                    strValue &= ","
                End If

                '口座情報登録年月日
                strValue = strValue & "[口座情報登録日]=" & CDB.To日付型(infInput.口座情報登録日D)

            End If

            Dim strSql As String

            ' The WHERE clause matches on the system mode code, the nationality class and the
            ' household code, so every matching row for that household is updated.
            strSql = "UPDATE " & gobjDBRelate.TableAccept("定額給付情報") & " SET "
            strSql &= strValue

            strSql = strSql & " WHERE [種別コード]=" & gSystemMode.ToString
            strSql = strSql & " AND [国籍区分]=" & infTarget.国籍区分I.ToString
            strSql = strSql & " AND [世帯コード]=" & infTarget.世帯コードL.ToString
            strSql &= ";"

            ' On failure the database error text is shown and no history is written.
            result = gobjDB.DbExecute(strSql, 60)

            If Not result Then
                Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容)
            End If

            If result Then

                ' History is written only after a successful UPDATE. If the history insert fails,
                ' the function returns False, but the UPDATE already executed is not undone here.
                result = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)

                If Not result Then
                    Me.ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
                End If

            End If


        End If

        ' Returns True when no column qualified, and otherwise the result of the last database
        ' step.
        Return result

    End Function

End Class

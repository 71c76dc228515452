''' <summary>
''' A form that collects households into a list and then sets all of them to non-payment in a single
''' database transaction. Rows come from typed or scanned barcodes, a Shift_JIS barcode CSV file, or
''' public servant data. The register button loops over every row that has data and calls the
''' UpdateData override. UpdateData rewrites the household's row in the 定額給付情報 table, writes a
''' history entry, then marks each eligible person in the 個人情報 table, writing a history entry for
''' each. Any failure stops the loop, and the whole transaction is rolled back.
''' </summary>
Public Class frm不支給一括更新

#Region "オーバーライド"

    ''' <summary>
    ''' Accepts every progress code from None through 完了 inclusive and rejects anything outside that
    ''' range. intProgress is ByRef but is only read.
    ''' </summary>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean

        If intProgress < ProgressCode.None OrElse intProgress > ProgressCode.完了 Then Return False

        Return True

    End Function

    Protected Overrides Sub SetModeImage()

        ' ColorMode is read once, so all six buttons take their image from the same mode index.
        Dim intTempMode As ColorModeIndex = ColorMode
        btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intTempMode)
        btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intTempMode)
        btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intTempMode)
        btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intTempMode)
        btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intTempMode)
        btn公務員読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(intTempMode)

    End Sub

    ''' <summary>
    ''' データ更新処理
    ''' </summary>
    ''' <param name="infInput">更新データ項目情報構造体</param>
    ''' <param name="infTarget">更新対象情報構造体</param>
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp _
                                          , ByRef infTarget As DataInfo _
                                          ) As Boolean

        '定額給付情報の更新
        Dim strSQL As String = "UPDATE " & TableAccept("定額給付情報")
        Dim strTempName As String

        ' The requested target is 審査P, and the returned code selects the SET clause. None keeps
        ' the row's current 進捗状況I as the state flag.
        Dim intProgress As ProgressCode = GetValueProgress(ProgressCode.審査P, infTarget)
        If intProgress = ProgressCode.None Then
            strSQL &= " SET [状態フラグ]=" & CInt(infTarget.進捗状況I).ToString
        ElseIf (intProgress = ProgressCode.ResultRescission) OrElse (intProgress = ProgressCode.審査P) Then
            ' ResultRescission or 審査P sets the state flag to 審査P. It also writes 審査結果 as the
            ' quoted text of the 不支給 code.
            strSQL &= " SET [状態フラグ]=" & CInt(ProgressCode.審査P).ToString _
                    & ",[審査結果]='" & CInt(InspectResultCode.不支給).ToString & "'"
        Else
            ' Any other returned progress code is written unchanged as the state flag.
            strSQL &= " SET [状態フラグ]=" & CInt(intProgress).ToString
        End If

        ' Totals are recomputed only when 給付額I is present. GetValuePaySum receives the per-person
        ' decline and non-payment arrays. 世帯人数 comes from GetValueTargetCount with Nothing as its
        ' third argument.
        If infTarget.給付額I IsNot Nothing Then
            strSQL &= ",[給付額計]=" & GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B).ToString _
                   & ",[世帯人数]=" & GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, Nothing).ToString
        End If
        ' The row is matched on the current system mode, 国籍区分I and 世帯コードL, each concatenated into
        ' the SQL text with ToString.
        strSQL &= " WHERE [種別コード]=" & gSystemMode.ToString _
                & " AND [国籍区分]=" & infTarget.国籍区分I.ToString _
                & " AND [世帯コード]=" & infTarget.世帯コードL.ToString
        strSQL &= ";"

        ' The household history entry is written only after the UPDATE succeeds. Either failure
        ' shows an error and leaves blnRtn False.
        Dim blnRtn As Boolean = gobjDB.DbExecute(strSQL, 60)
        If Not blnRtn Then
            MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        Else
            If Not gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE) Then
                blnRtn = False
                MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If

        If blnRtn Then
            ' The person loop runs only after the household step succeeded and 個人番号L exists. It
            ' indexes 世帯人数I entries, so 給付辞退B, 個人不支給B and 個人番号L must each hold at least that many.
            If infTarget.個人番号L IsNot Nothing Then
                For index As Integer = 0 To infTarget.世帯人数I - 1

                    ' Persons already declining or already marked non-payment are skipped. Every
                    ' other member has a decline flag set to 不支給.
                    If (infTarget.給付辞退B(index) = False) AndAlso (infTarget.個人不支給B(index) = False) Then

                        strTempName = String.Empty

                        ' The decline column depends on the system mode: 定額給付辞退フラグ or 子育て給付辞退フラグ.
                        Select Case gSystemMode
                            Case SystemMode.定額給付金
                                strTempName = "[定額給付辞退フラグ]"
                            Case SystemMode.子育て応援給付事業
                                strTempName = "[子育て給付辞退フラグ]"
                        End Select

                        strSQL = "UPDATE " & TableRecipient("個人情報") _
                                & " SET " & strTempName & "='" & CInt(PersonDeclineCode.不支給).ToString & "'"
                        strSQL &= " WHERE [個人番号]=" & infTarget.個人番号L(index).ToString
                        strSQL &= " AND [世帯コード]=" & infTarget.世帯コードL.ToString
                        strSQL &= ";"

                        blnRtn = gobjDB.DbExecute(strSQL, 60)
                        If Not blnRtn Then
                            ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容)
                        Else
                            If Not gobjHistory.InsertHistoryPerson(infTarget.個人番号L(index), HistoryAction.UPDATE) Then
                                blnRtn = False
                                ShowErrorMessageDB("登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
                            End If
                        End If


                        ' The first failing person ends the loop, and False is returned so the
                        ' caller rolls back.
                        If Not blnRtn Then Exit For

                    End If

                Next
            End If
        End If

        ' Returns True when the household steps succeeded and there were no person rows to update.
        Return blnRtn

    End Function


#End Region

#Region "コントロールイベント"

#Region "戻る"

    '***************************************************************************
    '機能      : 戻る Click
    '
    '返り値    :
    '機能説明  : 
    '
    '備考      :
    '***************************************************************************
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click

        Me.Close()

    End Sub
#End Region

#Region "登録"

    '***************************************************************************
    '機能      : 登録 Click
    '
    '返り値    :
    '機能説明  : 
    '
    '備考      :
    '***************************************************************************
    Private Sub btn登録_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn登録.Click

        Dim intUpdateCount As Integer = 0
        Dim intSelectIndex As Integer = 0

        ' GetUpdateCount fills both the row count and intSelectIndex through its ByRef arguments.
        GetUpdateCount(dgv一覧, intUpdateCount, intSelectIndex)

        ' With nothing to register, the handler exits without any message.
        If intUpdateCount <= 0 Then Exit Sub

        ' infData is created empty and passed unchanged to every UpdateData call.
        Dim infData As New DataUpdateSetTemp

        Dim strMessage As String = "不支給一括登録を行います。"

        ' The closing "よろしいですか？" is added only when intSelectIndex is zero or less.
        If intSelectIndex <= 0 Then
            strMessage &= "よろしいですか？"
        End If
        ' The count is shown full-width via StrConv, so 12 rows display as "１２件".
        strMessage &= vbCrLf & vbCrLf _
                    & "     登録件数： " & StrConv(intUpdateCount.ToString, VbStrConv.Wide) & "件"

        If Not MessageQuestion(strMessage, False) Then Exit Sub

        ' Paired with SetWait(False, False) further down, which runs on both success and failure.
        SetWait(False, True)

        ' Despite its name, blnUpdateRollBack being True means success so far. It starts as the
        ' result of DbBeginTrans.
        Dim blnUpdateRollBack As Boolean = gobjDB.DbBeginTrans
        Dim strMsg As String

        If Not blnUpdateRollBack Then
            strMsg = "登録準備中にエラーが発生しました。" & gobjDB.エラー内容
            MessageError(strMsg)
        End If

        If blnUpdateRollBack Then

            ' Rows without data are skipped. Each data row's Tag must hold the DataInfo built when
            ' the row was added.
            For iLP As Integer = 0 To (dgv一覧.RowCount - 1)

                If HasRowData(dgv一覧, iLP) Then

                    blnUpdateRollBack = UpdateData(infData, DirectCast(dgv一覧.Rows(iLP).Tag, DataInfo))

                    ' Progress text uses the 1-based row number, so the third row reports 3.
                    RefreshWaitText(False, iLP + 1, False)

                    ' The first failing row ends the loop, so later rows are never attempted.
                    If Not blnUpdateRollBack Then Exit For

                End If

            Next
        End If

        If blnUpdateRollBack Then
            ' Progress is set to the full row count before the commit.
            RefreshWaitText(False, dgv一覧.RowCount, True)
            blnUpdateRollBack = gobjDB.DbCommitTrans
            If Not blnUpdateRollBack Then
                strMsg = "登録処理中にエラーが発生しました。" & gobjDB.エラー内容
                MessageError(strMsg)
            End If
        End If

        ' A failed begin, any failed row, or a failed commit all reach this rollback, so no
        ' partial update is kept.
        If Not blnUpdateRollBack Then
            gobjDB.DbRollbackTrans()
        End If

        SetWait(False, False)

        If blnUpdateRollBack Then
            ' The success message appears only after a successful commit.
            MessageInformation("不支給一括更新しました。")
        End If

    End Sub

#End Region

#Region "全件クリア"

    '***************************************************************************
    '機能      : 全件クリア Click
    '
    '返り値    :
    '機能説明  : 
    '
    '備考      :
    '***************************************************************************
    Private Sub btn全件クリア_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn全件クリア.Click

        If Not MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then Exit Sub

        ' After confirmation the list is cleared, the count label refreshed, and the barcode box
        ' emptied and focused for the next scan.
        InitializeListData()

        ShowCount(lblCount)

        txtBarcode.Text = String.Empty
        txtBarcode.Focus()

    End Sub

#End Region

#Region "削除"

    '***************************************************************************
    '機能      : 削除 Click
    '
    '返り値    :
    '機能説明  : 
    '
    '備考      :
    '***************************************************************************
    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click

        ' The count label is refreshed after the selected rows are removed.
        DeleteSelectRow(dgv一覧)

        ShowCount(lblCount)
    End Sub
#End Region

#Region "バーコードファイル読込"

    '***************************************************************************
    '機能      : バーコードファイル読込 Click
    '
    '返り値    :
    '機能説明  : 
    '
    '備考      :
    '***************************************************************************
    Private Sub btnバーコードファイル読込_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnバーコードファイル読込.Click

        ' The file is read as Shift_JIS; the empty string and 0 are passed as they stand.
        ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)

        ShowCount(lblCount)

    End Sub

#End Region

#Region "公務員データ読込"

    '***************************************************************************
    '機能      : 公務員読込 Click
    '
    '返り値    :
    '機能説明  : 
    '
    '備考      :
    '***************************************************************************
    Private Sub btn公務員読込_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn公務員読込.Click

        If Not MessageQuestion("現在一覧に表示されている内容はクリアされます。よろしいですか？") Then Exit Sub

        ' Loading public servant data replaces the whole list. The grid is selected before
        ' AutoReadPublicServant runs.
        InitializeListData()

        ShowCount(lblCount)

        dgv一覧.Select()

        AutoReadPublicServant()

    End Sub

#End Region

#Region "フォームロード"

    '***************************************************************************
    '機能      : [フォームのロードイベント]
    '
    '返り値    :
    '機能説明  : 
    '
    '備考      :
    '***************************************************************************
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '名前を表示するテキストの描画先に対するフォント設定を行う
        SetFontFamilyForPersonName()
        '一覧の名前項目に対するフォント設定
        SetFontForPersonNameList(col氏名)
        ' The address column uses the same person-name font as the name column.
        SetFontForPersonNameList(col現住所)
        'タイトル接頭文字追加
        Me.Text = ModeTitleText & " " & Me.Text

        ' InitializeControl receives the grid, both action buttons, the barcode label and both
        ' search-way radio buttons.
        InitializeControl(dgv一覧, btn登録, btn削除, lblH_Barcode _
                         , rdoSearchWayBarcode, rdoSearchWayPersonNumber)

        txtBarcode.Text = String.Empty

        ' Each load button is shown only when its feature is enabled and auto-search skip is off.
        btnバーコードファイル読込.Visible = (IsUseReadBarcodeFile AndAlso Not IsUseAutoSearchSkipData)
        btn公務員読込.Visible = (IsUseReadPublicServant AndAlso Not IsUseAutoSearchSkipData)

    End Sub
#End Region

#Region "バーコード入力時"

    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress

        ' Only Enter triggers DoSearch on the barcode text; other keys are left to the text box.
        Select Case e.KeyChar
            Case ControlChars.Cr
                DoSearch(txtBarcode)
        End Select

    End Sub

#End Region

#End Region

End Class

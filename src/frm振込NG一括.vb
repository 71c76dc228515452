' Collects households into the dgv一覧 list and registers them all at once with one reason chosen in
' cmbReason. Rows come in from a barcode typed in txtBarcode and confirmed with Enter, or from a
' Shift-JIS barcode CSV file, and lblCount is refreshed after each change to the list. The
' register button counts the pending rows, requires a reason, asks for confirmation and then calls
' UpdateAction. UpdateData is the override that writes one household's row to 定額給付情報 and then adds
' its history entry. IsTargetProgress limits which progress states this form accepts.
Imports GrapeCity.Win.BaseGrid.CellFilters
Imports GrapeCity.Win.BaseGrid

Imports System.Text
Imports ADODB

Public Class frm振込NG一括

#Region "プロパティ・宣言"
#End Region

#Region "列挙"
#End Region

#Region "変数"
#End Region


#Region "定数"
#End Region

#Region "オーバーライド"
    ''' <summary>
    ''' Returns True only for データ作成P and 振込P; every other progress code gives False.
    ''' </summary>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        Dim Ret As Boolean
        Ret = False

        Select Case intProgress
            Case ProgressCode.データ作成P, ProgressCode.振込P
                Ret = True
        End Select

        Return Ret
    End Function

    ''' <summary>
    ''' All five operation buttons take the same background image for the current ColorMode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim co As ColorModeIndex = ColorMode
        btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(co)

        btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(co)
        btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(co)
        btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(co)
        btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(co)
    End Sub
#End Region

#Region "終了処理"
    Private Sub btn戻る_Click(sender As System.Object, e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub
#End Region

#Region "終了処理"

    ''' <summary>
    ''' GetUpdateCount fills lngUpdate with the number of rows to register; at zero or below the
    ''' click ends with no message.
    ''' </summary>
    Private Sub btn登録_Click(sender As System.Object, e As System.EventArgs) Handles btn登録.Click
        Dim lngUpdate As Integer = 0
        Dim lngNowRowInd As Integer = 0
        Call GetUpdateCount(dgv一覧, lngUpdate, lngNowRowInd)

        If lngUpdate <= 0 Then
            Return
        End If

        Dim inf As New DataUpdateSetTemp

        ' If no reason code comes back from the combobox, the click stops before any confirmation
        ' is shown.
        inf.事由コードS = GetValueCombobox(cmbReason, lblH_Reason)
        If String.IsNullOrEmpty(inf.事由コードS) Then
            Exit Sub
        End If


        Dim strMessage As String = "振込NG一括登録を行います。"

        ' For example, with 3 rows the message ends with "登録件数： ３件", because StrConv turns the
        ' count into full-width digits.
        strMessage = strMessage & vbCrLf & vbCrLf & _
                    "    " & lblH_Reason.Text.Trim & "： " & _
                DirectCast(cmbReason.SelectedItem, ComboItemString).Display

        strMessage = strMessage & vbCrLf & "     登録件数： " & _
            StrConv(lngUpdate.ToString, VbStrConv.Wide) & "件"

        ' UpdateAction runs only when the question is answered yes, and the success message
        ' appears only when it returns True.
        If Me.MessageQuestion(strMessage, False) Then
            Dim Ret = UpdateAction(inf)
            If Ret Then
                Me.MessageInformation("振込NG一括更新しました。")
            End If
        End If

    End Sub


    Private Sub btn全件クリア_Click(sender As System.Object, e As System.EventArgs) Handles btn全件クリア.Click

        If Not Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then
            Exit Sub
        End If

        ' The list, count, barcode text and reason are all reset; focus ends on cmbReason because
        ' its Focus call comes last.
        Call InitializeListData()
        Call ShowCount(lblCount)
        Me.txtBarcode.Text = String.Empty
        Me.txtBarcode.Focus()
        Me.cmbReason.SelectedIndex = -1
        Me.cmbReason.Focus()
    End Sub

    Private Sub btn削除_Click(sender As System.Object, e As System.EventArgs) Handles btn削除.Click
        Call DeleteSelectRow(dgv一覧)
        Call ShowCount(lblCount)
    End Sub

#End Region

#Region "内部処理"

    Private Sub btnバーコードファイル読込_Click(sender As System.Object, e As System.EventArgs) Handles btnバーコードファイル読込.Click

        Call Me.ReadBarcodeFileCsv(String.Empty, Encoding.GetEncoding("shift_jis"), 0)
        Call ShowCount(lblCount)
    End Sub

    Private Sub cmbReason_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbReason.SelectedIndexChanged
        ' Index 0 does not trigger this; any later reason selects the barcode text so the next
        ' scan replaces it.
        If cmbReason.SelectedIndex > 0 Then
            Me.txtBarcode.SelectAll()
        End If
    End Sub

    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'フォント設定
        SetFontFamilyForPersonName()

        Call SetFontForPersonNameList(col氏名)
        Call SetFontForPersonNameList(col現住所)

        '画面タイトルの設定
        Me.Text = ModeTitleText & " " & Me.Text

        '見出し項目の色設定
        Call InitializeControl(dgv一覧, btn登録, btn削除, lblH_Barcode, rdoSearchWayBarcode, rdoSearchWayPersonNumber)

        '取得条件の入力欄は空にする
        Me.txtBarcode.Text = String.Empty

        Call SetReasonCombobox(ReasonItemKind.障害理由I, cmbReason, lblH_Reason)

        ' The file-read button is shown only when IsUseReadBarcodeFile is True.
        Me.btnバーコードファイル読込.Visible = IsUseReadBarcodeFile

    End Sub

    Private Sub txtBarcode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
        ' Only the Enter key starts a search with the typed text, followed by a count refresh.
        If e.KeyChar = ControlChars.Cr Then
            Call DoSearch(txtBarcode)
            Call ShowCount(lblCount)
        End If
    End Sub

    '更新を実行する
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean
        Dim sql As String = "UPDATE "
        sql += gobjDBRelate.TableAccept("定額給付情報")

        ' GetValueProgress picks the state to write. With None, the current 進捗状況I is kept as
        ' 状態フラグ. ResultRescission writes the fixed values 5 and '4'. Any other state is written as
        ' is, and 振込P also sets 振込み結果 '1' and the reason code, with its single quotes doubled.
        Dim ProgTo = Me.GetValueProgress(ProgressCode.振込P, infTarget)

        If ProgTo = ProgressCode.None Then
            sql += " SET [状態フラグ]=" & CInt(infTarget.進捗状況I).ToString
        ElseIf ProgTo = ProgressCode.ResultRescission Then
            sql += " SET [状態フラグ]=" & "5" & _
                ",[審査結果]='" & "4" & "'"
        Else
            sql += " SET [状態フラグ]=" & CInt(ProgTo).ToString
            If ProgTo = ProgressCode.振込P Then
                sql += ",[振込み結果]='" & "1" & "'"
                sql += ",[振込み障害理由]='" & Replace(infInput.事由コードS, "'", "''") & "'"
            End If
        End If
        ' 給付額計 and 世帯人数 are recalculated only when 給付額I is present; otherwise those columns stay
        ' unchanged.
        If infTarget.[給付額I] IsNot Nothing Then
            sql += ",[給付額計]=" & GetValuePaySum( _
                                        infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.[個人不支給B]).ToString
            sql += ",[世帯人数]=" & GetValueTargetCount(infTarget.世帯人数I, infTarget.[給付額I], infTarget.[個人不支給B]).ToString
        End If

        ' The update is limited to one household: the current system mode, its 国籍区分 and its 世帯コード.
        sql += " WHERE [種別コード]=" & gSystemMode.ToString
        sql += " AND [国籍区分]=" & infTarget.国籍区分I.ToString

        sql += " AND [世帯コード]=" & infTarget.世帯コードL.ToString

        sql += ";"

        Dim Ret As Boolean = gobjDB.DbExecute(sql, 60)
        If Not Ret Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        ' The history entry is added only after the update succeeds; a failure in either step
        ' shows an error and returns False.
        If Ret Then
            Ret = gobjHistory.InsertHistoryProvision( _
                    gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)

            If Not Ret Then
                Me.MessageError("登録中にエラーが発生しました。" & _
                    gobjHistory.ErrorMessage)
            End If
        End If

        Return Ret

    End Function

#End Region

End Class

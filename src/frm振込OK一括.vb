''' <summary>
''' A batch screen that gathers entries into dgv一覧 by typed or scanned barcodes or from a barcode
''' CSV file, then registers them all at once as transfer-OK. IsTargetProgress accepts only the
''' データ作成P progress code. The register button refuses the batch when any error row is counted, and
''' otherwise calls UpdateAction after confirmation. The UpdateData override writes the state change
''' for each household and then appends a history record. After each add, delete or clear, the count
''' label is refreshed.
''' </summary>
Public Class frm振込OK一括
    Inherits frm受付一括系ベース

    ''' <summary>
    ''' 更新OKのスパステータスか？
    ''' </summary>
    ''' <param name="intProgress">対象のステータス</param>
    ''' <returns>True:更新可　False:更新不可</returns>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        Return intProgress = ProgressCode.データ作成P
    End Function

    ''' <summary>
    ''' モードに応じた画像を対象コントロールへ設定する
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        ' Every operation button gets the same background image, chosen by the current color mode
        ' index.
        Dim idx As Integer = Me.ColorMode
        Me.btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub btn登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn登録.Click

        Dim intTargetRow As Integer = 0
        Dim intErrorRow As Integer = 0
        Me.GetUpdateCount(Me.dgv一覧, intTargetRow, intErrorRow)
        ' A zero target count means there is nothing to register, so the click ends without any
        ' message.
        If intTargetRow <= 0 Then
            Return
        End If

        ' A single error row blocks the whole batch before any update runs.
        If intErrorRow > 0 Then
            Me.MessageExclamation("振込OKを設定できないものが含まれています。")
            Return
        End If

        ' The count is shown in full-width digits, so 12 is displayed as １２.
        Dim msg As String = "振込OK一括登録を行います。" & vbCrLf & _
                                      vbCrLf & _
                                      "     登録件数： " & StrConv(intTargetRow.ToString, VbStrConv.Wide) & "件"

        If Me.MessageQuestion(msg, False) Then
            ' The completion message appears only when UpdateAction returns True.
            If Me.UpdateAction(New DataUpdateSetTemp) Then
                Me.MessageInformation("振込OK一括更新しました。")
            End If
        End If

    End Sub

    Private Sub btn全件クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn全件クリア.Click
        If Not Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then
            Return
        End If
        ' Clearing resets the count label and returns focus to the barcode box for the next scan.
        Me.InitializeListData()
        Me.ShowCount(lblCount)
        txtBarcode.Text = String.Empty
        txtBarcode.Focus()
    End Sub

    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Me.DeleteSelectRow(Me.dgv一覧)
        Me.ShowCount(lblCount)
    End Sub

    Private Sub btnバーコードファイル読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnバーコードファイル読込.Click
        ' The barcode file is read as Shift_JIS.
        Me.ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
        Me.ShowCount(lblCount)
    End Sub

#Region "フォームロード"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 人名部分のフォントを決定
        Me.SetFontFamilyForPersonName()

        ' 人名表示の個所は表示変更（必要によって）
        Me.SetFontForPersonNameList(Me.col氏名)
        Me.SetFontForPersonNameList(Me.col現住所)

        Me.Text = Me.ModeTitleText & " " & Me.Text

        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)

        Me.txtBarcode.Text = String.Empty

        ' The file-read button is shown only when IsUseReadBarcodeFile is True.
        Me.btnバーコードファイル読込.Visible = Me.IsUseReadBarcodeFile

    End Sub
#End Region

#Region "読込処理"
    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress

        Select Case e.KeyChar
            ' Only Enter starts a search; other keys are left to the text box.
            Case ChrW(Keys.Enter)
                ' エンターキー押下
                Me.DoSearch(Me.txtBarcode)
                Me.ShowCount(lblCount)
        End Select

    End Sub
#End Region


#Region "更新処理"

    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean

        ' ロールバックチェックの追加
        Dim Rollback As Boolean = IsUpdateAccept(infTarget.進捗状況I)

        Dim isSuccess As Boolean
        Dim strSql As String
        strSql = "UPDATE " & gobjDBRelate.TableAccept("定額給付情報")
        Dim ProgressStatus As ProgressCode
        ' For ProgressCode.None the target's current progress code is written back unchanged. For
        ' ResultRescission the fixed values 5 and '4' are written. Any other result is written as
        ' the state flag, and 振込P also resets 振込み結果 to '0'.
        ProgressStatus = Me.GetValueProgress(ProgressCode.振込P, infTarget)
        If ProgressStatus = ProgressCode.None Then
            ' 支給決定情報の更新なし（単純更新）
            strSql = strSql & " SET [状態フラグ]=" & CInt(infTarget.進捗状況I).ToString
        ElseIf ProgressStatus = ProgressCode.ResultRescission Then
            '取消
            strSql = strSql & " SET [状態フラグ]=" & (5).ToString & ",[審査結果]='" & (4).ToString & "'"
        Else
            '支給決定情報の更新
            strSql = strSql & " SET [状態フラグ]=" & CInt(ProgressStatus).ToString
            If ProgressStatus = ProgressCode.振込P Then
                strSql = strSql & ",[振込み結果]='" & (0).ToString & "'"
            End If
        End If

        ' The row is matched by system mode, nationality class and household code, so every row
        ' that shares those values is updated.
        strSql = strSql & " WHERE [種別コード]=" & gSystemMode.ToString
        strSql = strSql & " AND [国籍区分]=" & infTarget.国籍区分I.ToString
        strSql = strSql & " AND [世帯コード]=" & infTarget.世帯コードL.ToString
        strSql = strSql & ";"

        ' 更新タイムアウトは60秒を適用
        isSuccess = gobjDB.DbExecute(strSql, 60)
        If Not isSuccess Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        ' 受付履歴（履歴）については対象者全員に対して行う
        If isSuccess Then
            isSuccess = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If Not isSuccess Then
                Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If

        ' Any error has already been shown to the user, so callers get only the success flag.
        Return isSuccess

    End Function

#End Region


End Class

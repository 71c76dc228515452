' Provides a bulk update screen that sets households in the list grid to a new progress state in
' one database transaction. Rows enter dgv一覧 by barcode or person-number search, by a Shift_JIS
' barcode CSV, or by the public-servant read, and each button refreshes lblCount afterwards.
' btn登録_Click counts the rows, asks for confirmation, opens the transaction and calls UpdateData
' for each filled row. UpdateData updates 定額給付情報 and writes a 受付履歴管理 record for that row. The
' first failure stops the loop and rolls back, so either every row is committed or none is.
Option Strict On
Option Explicit On

Public Class frm未発送一括更新
    Inherits frm受付一括系ベース

    ''' <summary>
    ''' 進捗コードが登録対象かどうかを返す
    ''' </summary>
    ''' <param name="intProgress">対象の進捗コード</param>
    ''' <returns>登録対象であればTrue</returns>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        ' Accepts only progress codes whose integer value is 0 or 1; for example, a code with
        ' value 2 returns False.
        Return (0 <= CInt(intProgress) AndAlso CInt(intProgress) <= 1)
    End Function

    Protected Overrides Sub SetModeImage()
        ' All six buttons take the same background image for the current color mode.
        Dim colorsVal As frm受付系画面ベース.ColorModeIndex = Me.ColorMode

        '' ボタン画像
        Me.btn戻る.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorsVal)
        Me.btn登録.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorsVal)
        Me.btn全件クリア.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorsVal)
        Me.btn削除.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorsVal)
        Me.btnバーコードファイル読込.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorsVal)
        Me.btn公務員読込.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorsVal)

    End Sub

    Private Sub btn戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub btn登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn登録.Click
        Dim i As Integer


        '対象件数確認
        Dim intRowMax As Integer = 0
        Dim intRow As Integer = 0
        ' intRowMax receives the number of rows to register, and a count of zero or less ends the
        ' click with no prompt.
        GetUpdateCount(Me.dgv一覧, intRowMax, intRow)

        If intRowMax <= 0 Then
            Exit Sub
        End If

        '情報設定
        Dim infInput As New DataUpdateSetTemp
        Dim strMessage As String

        strMessage = "未発送一括登録を行います。"
        ' The count is shown in full-width digits, so 12 rows appear as "１２件".
        strMessage = strMessage & vbCrLf & "     登録件数： " & StrConv(CStr(intRowMax), vbWide) & "件"

        If Not MessageQuestion(strMessage, False) Then
            Exit Sub
        End If

        ' The wait display stays up from here until the matching SetWait(False, False), whether or
        ' not the update succeeds.
        SetWait(False, True)

        Dim blnRet As Boolean
        blnRet = gobjDB.DbBeginTrans()
        If Not blnRet Then
            MessageError("登録準備中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        '---------------------
        '情報設定
        If blnRet Then
            Dim infData As DataInfo
            For i = 0 To Me.dgv一覧.RowCount - 1

                ' Rows with no data are skipped, but i still advances, so the progress text counts
                ' grid rows rather than registered rows.
                If HasRowData(Me.dgv一覧, i) Then

                    '行情報取得
                    infData = CType(Me.dgv一覧.Rows(i).Tag, DataInfo)

                    blnRet = UpdateData(infInput, infData)

                    RefreshWaitText(False, i + 1, False)

                    If Not blnRet Then
                        ' Leaving on the first failure keeps blnRet False, so the rollback below
                        ' undoes the rows already updated in this transaction.
                        Exit For                            'エラーなら抜ける
                    End If

                End If

            Next
        End If

        If blnRet Then
            ' The wait text is set to the full grid row count before the commit, even when some
            ' rows were skipped.
            RefreshWaitText(False, Me.dgv一覧.RowCount, True)
            blnRet = gobjDB.DbCommitTrans()

            If Not blnRet Then
                MessageError("登録処理中にエラーが発生しました。" & gobjDB.エラー内容)
            End If
        End If

        If Not blnRet Then
            ' This runs when the transaction could not start, when any row failed, or when the
            ' commit failed.
            Call gobjDB.DbRollbackTrans()
        End If

        SetWait(False, False)

        If blnRet Then
            MessageInformation("未発送一括更新しました。")
        End If
    End Sub

    Private Sub btn全件クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn全件クリア.Click
        '一覧クリア

        If Not MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then
            Exit Sub
        End If

        'ListViewデータの初期化
        InitializeListData()

        ShowCount(Me.lblCount)

        Me.txtBarcode.Text = String.Empty
        ' The barcode box is cleared and focused so the next scan can begin at once.
        Me.txtBarcode.Focus()

    End Sub

    Private Sub btn削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Me.DeleteSelectRow(Me.dgv一覧)
        ShowCount(Me.lblCount)
    End Sub

    'バーコードファイル読込
    Private Sub btnバーコードファイル読込_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnバーコードファイル読込.Click
        ' The file is read as Shift_JIS.
        Call ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
        ShowCount(Me.lblCount)
    End Sub

    '公務員読込
    Private Sub btn公務員読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn公務員読込.Click
        '一覧クリア

        If Not MessageQuestion("現在一覧に表示されている内容はクリアされます。よろしいですか？") Then
            ' The list is cleared before the public-servant read, and cancelling leaves the list
            ' unchanged.
            Exit Sub
        End If

        'ListViewデータの初期化
        InitializeListData()

        ShowCount(Me.lblCount)

        Me.dgv一覧.Select()

        Call AutoReadPublicServant()

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '領域拡張フォント対応
        SetFontFamilyForPersonName()

        '印字用氏名漢字を設定
        Me.SetFontForPersonNameList(Me.col氏名)
        Me.SetFontForPersonNameList(Me.col現住所)

        'タイトル
        Me.Text = Me.ModeTitleText & " " & Me.Text

        'コントロール初期設定
        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)

        Me.txtBarcode.Text = String.Empty
        Me.btnバーコードファイル読込.Visible = Me.IsUseReadBarcodeFile
        ' The file-read and public-servant buttons appear only when the matching properties allow
        ' them.
        Me.btn公務員読込.Visible = Me.IsUseReadPublicServant

    End Sub


    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter runs the search on the typed barcode and then refreshes the row count.
            DoSearch(Me.txtBarcode)
            ShowCount(Me.lblCount)
        End If
    End Sub

    ''' <summary>
    ''' Builds one UPDATE for the row's household and then adds a history record. A False result
    ''' makes btn登録_Click stop and roll back.
    ''' </summary>
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean
        Dim blnRet As Boolean
        Dim strSQL As String
        Dim intProgress As ProgressCode

        '' '定額給付情報'更新

        strSQL = "UPDATE " & Me.TableAccept("定額給付情報")

        ' With None, the row keeps its own 進捗状況I; for example, a value of 1 gives "SET [状態フラグ]=1".
        ' ResultRescission writes state 5 and the quoted text '4'. Any other code writes its
        ' integer value.
        intProgress = GetValueProgress(ProgressCode.未発送P, infTarget)
        If intProgress = ProgressCode.None Then
            strSQL = strSQL & " SET [状態フラグ]=" & CStr(infTarget.進捗状況I)
        ElseIf intProgress = ProgressCode.ResultRescission Then
            strSQL = strSQL & " SET [状態フラグ]=" & CStr(5) & _
                             ",[審査結果]='" & CStr(4) & "'"
        Else
            strSQL = strSQL & " SET [状態フラグ]=" & CStr(intProgress)
        End If

        If infTarget.給付額I IsNot Nothing Then
            ' Both totals are updated only when a benefit amount is present. They are computed
            ' from household size, amount, refusal and per-person non-payment.
            strSQL = strSQL & ",[給付額計]=" & GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B).ToString
            strSQL = strSQL & ",[世帯人数]=" & GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, infTarget.個人不支給B).ToString
        End If

        ' The WHERE clause matches on system mode, nationality class and household code, so it
        ' updates every row that shares these three keys.
        strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString
        strSQL = strSQL & " AND [国籍区分]=" & infTarget.国籍区分I.ToString
        strSQL = strSQL & " AND [世帯コード]=" & infTarget.世帯コードL.ToString
        strSQL = strSQL & ";"

        blnRet = gobjDB.DbExecute(strSQL, 60)
        If Not blnRet Then
            MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If

        '' '受付履歴管理'登録
        If blnRet Then
            ' The history record is written only after the UPDATE succeeds, and it stays inside
            ' the caller's transaction.
            blnRet = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If Not blnRet Then
                MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If

        Return blnRet
    End Function

End Class

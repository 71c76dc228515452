' Bulk-marks transfer records as paid out OK for the current kind code. When the form is shown, it
' reads the earliest and latest transfer dates of the eligible rows in 定額給付情報 and fills the two
' date boxes with them. On accept, it checks the dates and asks for confirmation. It then builds
' one WHERE condition and uses it in order: history targets, UPDATE, history insert, commit. The
' Boolean blnTran carries the outcome from step to step, so the first failure skips the rest and
' leads to rollback. Form_Load disables the form and suspends layout, and Form_Shown undoes both,
' so the two must stay paired.
Option Strict On
Option Explicit On

Imports ADODB

Public Class frm振込OK
    Inherits EturanKanri.frm受付系画面ベース

    ''' <summary>The 状態フラグ values this screen reads and writes, as ProgressCode holds them (the batch 振込OK does the same step).</summary>
    Private Enum ActionStatus As Integer
        給付済 = ProgressCode.データ作成P
        後処理済 = ProgressCode.振込P
    End Enum

    ''' <summary>The 振込み結果 code written, as TransferResultCode holds it.</summary>
    Private Enum VariousResults As Integer
        OK = TransferResultCode.振込OK
    End Enum

    ''' <summary>
    ''' Closes the screen; Form_KeyDown routes F12 here as well.
    ''' </summary>
    Private Sub ActionFunction12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click '終了

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows the logo panel whose mode equals ActionMode; any other mode leaves all three hidden.
    ''' Button images are picked by ColorMode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()

        Dim intMode As ActionModeIndex = ActionMode
        pnlLogo0.Visible = intMode = EturanKanri.frm受付系画面ベース.ActionModeIndex.臨時給付
        pnlLogo1.Visible = intMode = EturanKanri.frm受付系画面ベース.ActionModeIndex.子育給付
        pnlLogo2.Visible = intMode = EturanKanri.frm受付系画面ベース.ActionModeIndex.臨給年金

        Dim intColor As ColorModeIndex = ColorMode
        btnC_PeriodEndDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(intColor)
        btnC_PeriodStartDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(intColor)
        btnAccept.BackgroundImage = IMAGE_ACCEPT_BUTTON_BACK(intColor)
        lblH_Function12.Image = IMAGE_FUNCTION_LABEL_USABLE_BACK(intColor)

    End Sub

    ''' <summary>
    ''' 支給完了を一括で登録します。
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        '****************************************************************************
        '日付項目の取得
        '****************************************************************************
        Dim dtmDates(1) As Date
        ' A Date set to Nothing is Date.MinValue; the later "<> Nothing" checks read that as "no
        ' bound", so a blank box leaves that side of the range open.
        dtmDates(0) = Nothing
        dtmDates(1) = Nothing


        Dim strText As String
        Dim intCnt As Integer
        ' Index 0 is the start box and index 1 is the end box. A value that fails to parse stops
        ' everything before any database work and puts focus on the box at fault.
        For intCnt = 0 To 1
            If intCnt = 0 Then
                strText = txtPeriodStartDate.Text.Trim
            Else
                strText = txtPeriodEndDate.Text.Trim
            End If

            '値のチェック
            If strText.Length > 0 Then
                '日付型への変換に失敗した場合エラー
                If C日付.TryParse(strText, dtmDates(intCnt)) = False Then
                    Call ShowErrorMessageInput("日付として使用できない値が入力されています。")
                    If intCnt = 0 Then
                        txtPeriodStartDate.Select()
                    Else
                        txtPeriodEndDate.Select()
                    End If
                    Exit Sub
                End If
            End If
        Next

        '****************************************************************************
        '処理実行
        '****************************************************************************

        Dim strMessage As String
        '----------------------------------------------------------------------------

        strMessage = "支給完了を登録します。"
        strMessage = strMessage & vbCrLf & "完了を登録すると、状態の変更や修正を行うことはできません。"
        strMessage = strMessage & vbCrLf & vbCrLf & "処理を実行しますか？"

        ' Button2 (No) is the default, so pressing Enter cancels instead of running an update that
        ' cannot be undone from this screen.
        If MessageBox.Show(strMessage, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        '----------------------------------------------------------------------------

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' Clears the batch targets held by gobjHistory before this run registers new ones below.
        gobjHistory.BatchTargetClear()

        'トランザクション開始
        '----------------------------------------------------------------------------
        Dim blnTran As Boolean
        blnTran = gobjDB.DbBeginTrans
        ' When the transaction cannot start, blnTran stays False, so every later step is skipped
        ' and only the rollback block runs.
        If blnTran = False Then
            Call ShowErrorMessageDB("登録準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        '更新対象をセッティング
        '----------------------------------------------------------------------------
        Dim where条件 As String = String.Empty
        If blnTran = True Then

            ' 状態フラグ is compared as a quoted string of the enum's integer value, the same form the
            ' UPDATE writes.
            where条件 = "[状態フラグ]='" & CType(ActionStatus.給付済, Integer).ToString & "'"

            '振込み日FROM
            If dtmDates(0) <> Nothing Then
                ' Inclusive by whole day: start D becomes "> D-1", and end D becomes "< D+1"
                ' below. So entering the same day D in both boxes selects the rows dated D.
                where条件 = where条件 & " AND [振込み日]>" & CDB.To日付型(dtmDates(0).AddDays(-1))
            End If

            '振込み日TO
            If dtmDates(1) <> Nothing Then
                where条件 = where条件 & " AND [振込み日]<" & CDB.To日付型(dtmDates(1).AddDays(+1))
            End If

            ' gSystemMode is appended unquoted, so 種別コード is matched as a number.
            where条件 = where条件 & " AND [種別コード]=" & gSystemMode.ToString

            ' The method filter (1, 3 or no value) and the non-null date rule repeat Form_Shown's
            ' query, so the prefilled range spans exactly the rows this condition can reach.
            where条件 = where条件 & " AND ([給付方法]IN('1','3') OR [給付方法] IS NULL)"

            where条件 = where条件 & " AND [振込み日] IS NOT NULL"

            ' Gets the same where条件 as the UPDATE, and before the UPDATE runs; the rows recorded
            ' for history match the rows changed only while both use this one string in this
            ' order.
            blnTran = gobjHistory.BatchTargetSaveProvision(where条件, HistoryAction.UPDATE)
            If blnTran = False Then
                Call ShowErrorMessageDB("登録処理中にエラーが発生しました。", gobjHistory.ErrorMessage)
            End If
        End If

        Dim strSql As String
        '受付処理
        '----------------------------------------------------------------------------
        If blnTran = True Then

            '更新SQLを構成
            '----------------------------------------------------------------------------
            strSql = "UPDATE " & Me.TableAccept("定額給付情報") & " SET"
            ' Moves rows to 後処理済 and writes the OK result. Updated rows then no longer match the
            ' 給付済 filter, so a second run does not touch them again.
            strSql = strSql & " [状態フラグ]='" & CType(ActionStatus.後処理済, Integer).ToString & "'"
            strSql = strSql & ",[振込み結果]='" & CType(VariousResults.OK, Integer).ToString & "'"
            strSql = strSql & " WHERE " & where条件 & ";"
            blnTran = gobjDB.DbExecute(strSql, 60)
            If blnTran = False Then

                '異常終了
                Call ShowErrorMessageDB("登録処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        '変更履歴
        '----------------------------------------------------------------------------
        If blnTran = True Then
            ' Runs after the UPDATE but inside the same transaction, so history and status changes
            ' commit or roll back together.
            blnTran = gobjHistory.BatchInsertHistory
            If blnTran = False Then
                Call ShowErrorMessageDB("登録処理中にエラーが発生しました。", gobjHistory.ErrorMessage)
            End If
        End If

        'コミット
        '----------------------------------------------------------------------------
        If blnTran = True Then
            blnTran = gobjDB.DbCommitTrans
            If blnTran = False Then
                Call ShowErrorMessageDB("登録処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        'ロールバック
        '----------------------------------------------------------------------------
        If blnTran = False Then
            ' Reached on any failed step, including a failed commit; each failure has already
            ' shown its own message.
            gobjDB.DbRollbackTrans()
        End If

        '終了処理
        '----------------------------------------------------------------------------
        Me.Cursor = Cursors.Default
        Me.Enabled = True
        If blnTran = True Then
            ' Strips CR/LF from the button caption so the message reads as one line.
            Call ShowInformationMessage(btnAccept.Text.Replace(Chr(13) & Chr(10), "") & "を登録しました。", Me.Text)
        End If

    End Sub

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Only F12 does anything; F1 to F11 are listed with empty bodies.
        Select Case e.KeyCode

            Case Keys.F1
            Case Keys.F2
            Case Keys.F3
            Case Keys.F4
            Case Keys.F5
            Case Keys.F6
            Case Keys.F7
            Case Keys.F8
            Case Keys.F9
            Case Keys.F10
            Case Keys.F11

            Case Keys.F12
                btnF12.PerformClick()

        End Select

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Me.Text & " 振込ＯＫ"

        ' Stays disabled with layout suspended until the end of Form_Shown, while the date range
        ' is being loaded.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()

        txtPeriodStartDate.Text = String.Empty
        txtPeriodEndDate.Text = String.Empty

        'ボタンとテキストのリンク
        btnC_PeriodStartDate.SetLink(txtPeriodStartDate)
        btnC_PeriodEndDate.SetLink(txtPeriodEndDate)

    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        '初期値セット
        '---------------------------------------------------------------------------------
        Dim dtmMinDate As Date = Nothing
        Dim dtmMaxDate As Date = Nothing
        ' Same filters as btnAccept_Click's WHERE condition but with no date bounds, so MIN and
        ' MAX cover every row still waiting.
        Dim strSqlBaseDate As String = _
            "SELECT MAX([振込み日])AS[振込日MAX],MIN([振込み日])AS[振込日MIN] FROM " & Me.TableAccept("定額給付情報")

        Dim strSelect As String
        strSelect = strSqlBaseDate
        strSelect = strSelect & " WHERE [状態フラグ]='" & CType(ActionStatus.給付済, Integer).ToString & "'"

        strSelect = strSelect & " AND [種別コード]=" & gSystemMode.ToString

        strSelect = strSelect & " AND ([給付方法]IN('1','3') OR [給付方法] IS NULL)"

        strSelect = strSelect & " AND [振込み日] IS NOT NULL;"
        Dim objRecordset As ADODB.Recordset = Nothing
        Dim blnReturn As Boolean = gobjDB.RsSelect(strSelect, objRecordset, 60)
        If blnReturn = True Then

            '取得できた場合
            Try

                ' The aggregate returns one row. Any exception while reading it is swallowed, and
                ' the dates stay Nothing.
                If objRecordset.EOF = False Then
                    dtmMinDate = Me.GetDBDate(objRecordset.Fields("振込日MIN").Value)
                    dtmMaxDate = Me.GetDBDate(objRecordset.Fields("振込日MAX").Value)
                End If

            Catch ex As Exception
                '取得できなかった場合は何もしない
            Finally
                ' Runs whether or not reading the fields succeeded, so the recordset is closed
                ' before the reference is dropped.
                objRecordset.Close()
            End Try
        End If
        objRecordset = Nothing
        ' Prefills only when both bounds were read; otherwise both boxes stay blank, which
        ' btnAccept_Click treats as an open range.
        If dtmMinDate <> Nothing And dtmMaxDate <> Nothing Then
            ' The era-style text written here is read back by C日付.TryParse when Accept is pressed.
            txtPeriodStartDate.Text = C日付.和暦変換(dtmMinDate, "gy年M月d日")
            txtPeriodEndDate.Text = C日付.和暦変換(dtmMaxDate, "gy年M月d日")
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Me.ResumeLayout()

    End Sub

End Class

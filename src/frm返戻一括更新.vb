' A Windows form for bulk updates: households entered by barcode, by barcode file or in the list
' grid are marked either as 返戻 or as 申請勧奨不達, depending on the mode fixed by the constructor.
' Form_Load fills the reason combo box for that mode. Barcode Enter and file reads add rows
' through the base class's DoSearch and ReadBarcodeFileCsv. btn登録 counts rows, requires a reason,
' asks for confirmation and calls UpdateAction. UpdateData overrides the base per-household
' update, writing one UPDATE statement and a history record. mFormMode is shared state that every
' mode-dependent branch reads.
Imports GrapeCity.Win.BaseGrid

Public Class frm返戻一括更新
    Inherits frm受付一括系ベース

    ''' <summary>
    ''' The mode is stored right after InitializeComponent, so IsTargetProgress and the handlers see
    ''' it. Only 申請勧奨不達 replaces the caption here; Form_Load later prefixes ModeTitleText to
    ''' whatever caption is set.
    ''' </summary>
    Friend Sub New(ByRef enmMode As 返戻一括画面モード)
        ' この呼び出しはデザイナーで必要です。
        Me.InitializeComponent()
        mFormMode = enmMode
        Select Case mFormMode
            Case 返戻一括画面モード.申請勧奨不達
                Me.Text = "申請勧奨通知不達 一括更新"
        End Select
    End Sub

    ''' <summary>
    ''' 返戻のモードで開きます。
    ''' </summary>
    Friend Sub New()
        Me.New(返戻一括画面モード.返戻)
    End Sub

    Private mFormMode As 返戻一括画面モード
    Friend Enum 返戻一括画面モード
        返戻
        申請勧奨不達
    End Enum
    ''' <summary>
    ''' The range test relies on the numeric order of ProgressCode values, so inserting a new code
    ''' between 未発送P and 返戻P changes which households qualify.
    ''' </summary>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        If mFormMode = 返戻一括画面モード.返戻 Then
            ' In 返戻 mode progress from 未発送P to 返戻P inclusive is a target; a household further on
            ' is sent back to 返戻 (counted and marked as such, as 受付一括 does past 受付P). The other
            ' mode accepts every progress value.
            If intProgress < ProgressCode.未発送P OrElse intProgress > ProgressCode.返戻P Then
                Return False
            End If
            Return True
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' All five operation buttons get the same background image, chosen by indexing
    ''' IMAGE_OPERATE_BUTTON_BACK with ColorMode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim n As Integer = Me.ColorMode

        btn戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(n)
        btn登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(n)
        btn全件クリア.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(n)
        btn削除.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(n)
        btnバーコードファイル読込.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(n)
    End Sub

    Private Sub btn戻る_Click(sender As Object, e As EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub

    Private Sub btn登録_Click(sender As Object, e As EventArgs) Handles btn登録.Click
        Dim intRegistCount As Integer = 0
        Dim intProgress返戻Count As Integer = 0
        ' GetUpdateCount fills both counters by reference. With no rows to register, the handler
        ' returns without any message of its own.
        Me.GetUpdateCount(Me.dgv一覧, intRegistCount, intProgress返戻Count)
        If intRegistCount <= 0 Then
            Return
        End If
        Dim setChangeData As New DataUpdateSetTemp()

        ' A reason is mandatory; an empty code ends the handler before any confirmation is shown.
        setChangeData.事由コードS = Me.GetValueCombobox(cmbReason, lblH_Reason)
        If String.IsNullOrEmpty(setChangeData.事由コードS) Then
            Return
        End If

        Dim strMessage As String
        If mFormMode = 返戻一括画面モード.返戻 Then
            strMessage = "返戻一括登録を行います。"
        Else
            strMessage = "申請勧奨通知不達一括登録を行います。"
        End If

        ' When some rows will be sent back, "よろしいですか？" is left off here and the question is asked
        ' at the end instead. For example, 3 rows with 1 sent back ends with "…１件含まれています。"
        ' followed by the button caption and "を実行しますか？".
        If intProgress返戻Count <= 0 Then
            strMessage &= "よろしいですか？"
        End If
        strMessage &= vbCrLf & vbCrLf & _
                               "    " & Me.lblH_Reason.Text.Trim & "： " & CType(Me.cmbReason.SelectedItem, ComboItemString).Display

        strMessage &= vbCrLf & _
                               "     登録件数： " & StrConv(intRegistCount.ToString(), VbStrConv.Wide, 0) & "件"

        If intProgress返戻Count > 0 Then
            strMessage &= vbCrLf & vbCrLf & "状態が「返戻」に差し戻されるものが" & StrConv(intProgress返戻Count.ToString(), VbStrConv.Wide, 0) & "件含まれています。"
            strMessage &= vbCrLf & btn登録.Text.Trim & "を実行しますか？"
        End If
        ' The update runs only after the user answers yes. The success text depends on the mode,
        ' and nothing is shown here on failure.
        If Me.MessageQuestion(strMessage, False) Then
            Dim bResult As Boolean
            bResult = Me.UpdateAction(setChangeData)
            If bResult Then
                Select Case mFormMode
                    Case 返戻一括画面モード.返戻
                        Me.MessageInformation("返戻一括更新しました。")
                    Case 返戻一括画面モード.申請勧奨不達
                        Me.MessageInformation("申請書勧奨通知の不達状態を一括更新しました。")
                End Select
            End If
        End If
    End Sub

    Private Sub btn全件クリア_Click(sender As Object, e As EventArgs) Handles btn全件クリア.Click
        If Not MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then
            Return
        End If
        ' Focus moves to txtBarcode and then to cmbReason, so the reason combo box ends up
        ' focused.
        InitializeListData()
        ShowCount(lblCount)

        txtBarcode.Text = String.Empty
        txtBarcode.Focus()
        cmbReason.SelectedIndex = -1
        cmbReason.Focus()
    End Sub

    Private Sub btn削除_Click(sender As Object, e As EventArgs) Handles btn削除.Click
        DeleteSelectRow(Me.dgv一覧)
        ShowCount(lblCount)
    End Sub

    Private Sub btnバーコードファイル読込_Click(sender As Object, e As EventArgs) Handles btnバーコードファイル読込.Click
        ' The barcode file is read as Shift_JIS.
        ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
        ShowCount(lblCount)
    End Sub

    Private Sub cmbReason_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbReason.SelectedIndexChanged
        ' Index 0 is excluded, so choosing the first item does not select the barcode text.
        If cmbReason.SelectedIndex > 0 Then
            txtBarcode.SelectAll()
        End If
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.SetFontFamilyForPersonName()

        Call Me.SetFontForPersonNameList(col氏名)
        Call Me.SetFontForPersonNameList(col現住所)
        Me.Text = Me.ModeTitleText & " " & Me.Text

        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, _
                                          Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)

        txtBarcode.Text = String.Empty

        Select Case mFormMode
            Case 返戻一括画面モード.返戻
                SetReasonCombobox(ReasonItemKind.返戻理由I, cmbReason, lblH_Reason)
            Case 返戻一括画面モード.申請勧奨不達
                Me.SetReasonCombobox(ReasonItemKind.不達状態I, cmbReason, lblH_Reason)
        End Select

        btnバーコードファイル読込.Visible = IsUseReadBarcodeFile
    End Sub

    Private Sub txtBarcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarcode.KeyPress
        Dim chrKeyAsc As Char = e.KeyChar
        Select Case chrKeyAsc
            ' Only the Enter key starts a search; every other key passes through unchanged.
            Case Chr(Keys.Enter)
                DoSearch(txtBarcode)
                ShowCount(lblCount)
        End Select
    End Sub
    ''' <summary>
    ''' Builds one UPDATE statement for the household keyed by system mode, nationality class and
    ''' household code, then executes it.
    ''' </summary>
    Protected Overloads Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean
        Dim strBuf As String = "UPDATE " & gobjDBRelate.TableAccept("定額給付情報")
        Dim bResult As Boolean

        Select Case mFormMode
            Case 返戻一括画面モード.返戻
                '+++ 進捗状況の更新
                Dim enmProgress As ProgressCode = Me.GetValueProgress(ProgressCode.返戻P, infTarget)
                If enmProgress = ProgressCode.None Then
                    strBuf &= " SET [状態フラグ]=" & CType(infTarget.進捗状況I, Integer).ToString
                ElseIf enmProgress = ProgressCode.ResultRescission Then
                    '※再審査結果の更新
                    strBuf &= " SET [状態フラグ]=" & CType(ProgressCode.審査済P, Integer).ToString & _
                    ",[審査結果]='" & CType(InspectResultCode.不支給, Integer).ToString & "'"
                Else
                    strBuf &= " SET [状態フラグ]=" & CType(enmProgress, Integer).ToString
                    If enmProgress = ProgressCode.返戻P Then
                        strBuf &= ",[返戻日]=" & CDB.To日付型(mServerNow)
                    End If
                    ' Single quotes are doubled so the reason code stays inside the SQL string
                    ' literal.
                    strBuf &= ",[返戻理由]='" & Replace(infInput.事由コードS, "'", "''") & "'"
                End If
            Case 返戻一括画面モード.申請勧奨不達
                ' In this mode only 申請勧奨不達 is set, so the payment clauses below, which start with
                ' a comma, always follow a SET clause.
                strBuf &= " SET [申請勧奨不達]='" & Replace(infInput.事由コードS, "'", "''") & "'"
        End Select

        '+++ 給付額前データがあれば
        If infTarget.給付額I IsNot Nothing Then
            '+++ 給付額計
            strBuf &= ",[給付額計]=" & Me.GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B).ToString
            '+++ 世帯人数
            strBuf &= ",[世帯人数]=" & Me.GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, infTarget.個人不支給B).ToString
        End If

        strBuf &= " WHERE [種別コード]=" & gSystemMode.ToString
        strBuf &= " AND [国籍区分]=" & infTarget.国籍区分I.ToString
        strBuf &= " AND [世帯コード]=" & infTarget.世帯コードL.ToString
        strBuf &= ";"

        bResult = gobjDB.DbExecute(strBuf, 60)
        If bResult = False Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If
        If bResult Then
            ' The history row is written only after the update succeeds. The result is False if
            ' either step fails, and each failure shows its own error text.
            bResult = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If bResult = False Then
                Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If
        Return bResult
    End Function

End Class

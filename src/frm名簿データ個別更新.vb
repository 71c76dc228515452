' Lets the user look up one person's roster record by several search criteria, then edit and
' update it or delete it, within the frm名簿データ個別更新ベース base form. Form_Load sets fonts and shows the
' mode-specific panel, then leaves the form disabled until Form_Shown loads the selection lists,
' resets everything through clear and wires change handlers onto each panel. Search and update
' collect a nine-slot string array that doSearch consumes. mFormState, compared by order, decides
' which handlers act. mFlagEdited records unsaved edits so that clear, search-again and closing
' ask before discarding them.
Partial Public Class frm名簿データ個別更新
    Inherits frm名簿データ個別更新ベース

#Region "[変数定義]"

    ''' <summary>
    ''' 表示のみ時・追加時の背景
    ''' </summary>
    ''' <remarks></remarks>
    Private COLOR_NORMAL,
            COLOR_SHOWONLY As Color

#Region "検索対象削除フラグ関連"

#End Region

#End Region

#Region "[表示制御処理実装]"
    ''' <summary>
    ''' 背景色・ボタン画像を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SetModeImage()
        ' Normal and show-only both take the form's own background, so only the modify and add-new
        ' states get the fixed ARGB colours set below.
        COLOR_NORMAL = Me.BackColor
        COLOR_SHOWONLY = Me.BackColor

        COLOR_MODIFY = Color.FromArgb(255, 204, 255, 153)

        COLOR_ADDNEW = Color.FromArgb(255, 254, 235, 97)

        ' The control background colours are saved before clear(True) runs, and clear ends by
        ' calling setStateView.
        SaveControlBackColor()
        clear(True)
        ' Every button image below is picked from its image array by this one ColorMode index, so
        ' all buttons follow the same colour mode.
        Dim modeIndex As ColorModeIndex = Me.ColorMode
        '■検索条件
        Me.btnSearch.BackgroundImage = IMAGE_SEARCH_BUTTON_BACK(modeIndex)
        Me.btnSearchAgain.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        Me.btnC_PersonBD.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)

        '■検索結果・読み込まれたデータ
        Me.btnC_ResideStartDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnC_ResideEndDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)

        Me.btnC_DeleteDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnC_DeleteInformDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnC_StayStartDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnC_StayStartInformDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnC_RegistrantDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnC_RegistrantInformDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnC_ModifyDate.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.btnClear.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        Me.btnActionUpdate.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        Me.btnActionDelete.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        Me.btnActionCancel.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
    End Sub
#End Region

#Region "[独自イベント]"
    ''' <summary>
    ''' 「更新せずに再表示」ボタンを押下された際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnActionCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionCancel.Click
        ' Closing the form still goes through Form_FormClosing, so unsaved edits are confirmed
        ' there rather than here.
        Me.Close()
    End Sub

    ''' <summary>
    ''' 「削除」ボタンを押下された際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnActionDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionDelete.Click
        ' deleteDB returns False when its state checks fail, the user declines or the transaction
        ' fails. The screen is reset only after a committed delete, and clear(False) keeps the
        ' search criteria the user typed.
        If deleteDB() Then
            clear(False)
        End If
    End Sub

    ''' <summary>
    ''' 「更新」ボタンを押下された際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnActionUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActionUpdate.Click
        Dim blp_flg_Result As Boolean = False

        ' Only the Shown_Modify state does anything here. In any other state the button press is
        ' ignored.
        Select Case Me.mFormState
            Case FormState.Shown_Modify
                blp_flg_Result = updateDB()
                If blp_flg_Result Then
                    ' The state is moved to a search-wait state before re-searching, so the record
                    ' can be reloaded as a fresh search.
                    Me.mFormState = FormState.SearchWait_Modify
                    '「戻る」ボタンが押下できる状態
                    Dim _strParams As String() = New String(8) {}
                    Dim _idx As Integer
                    For _idx = 0 To 8
                        _strParams(_idx) = String.Empty
                    Next
                    If Me.rdoNationality0.Checked Then
                        _strParams(1) = 0.ToString
                    ElseIf Me.rdoNationality1.Checked Then
                        _strParams(1) = 1.ToString
                    Else
                        'ここには来ない
                    End If
                    '個人番号を更新で変更しても検索できるよう個人番号を復旧
                    _strParams(0) = Me.txtPersonNo.Text.Trim
                    doSearch(_strParams)
                Else
                    '失敗
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 「クリア」ボタンを押下された際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' A discard prompt appears only when the state is past OnlyClear_Modify and something was
        ' edited. Button2 (No) is the default, so pressing Enter keeps the edits.
        If Me.mFormState > FormState.OnlyClear_Modify AndAlso Me.mFlagEdited Then
            If MessageBox.Show("編集後、保存されていない情報があります。" & vbNewLine & vbNewLine & "変更を破棄しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If
        End If
        ' Passing True also empties the search key panel and both nationality buttons, unlike
        ' btnSearchAgain_Click.
        clear(True)
        Me.txtPersonNo.Focus()
    End Sub

    ''' <summary>
    ''' 「検索」ボタンを押下された際の処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click

        ' Slot meanings are 0 person number, 1 nationality, 2 family code, 3 barcode, 4 name, 5
        ' kana name, 6 sex code, 7 birth date and 8 relation. Every slot starts as an empty
        ' string, which means no condition.
        Dim strParams As String() = New String(8) {}

        Dim idx As Integer
        For idx = 0 To 8
            strParams(idx) = String.Empty
        Next

        Dim lng個人番号 As Long = Long.MinValue
        Dim dtm生年月日 As DateTime = DateTime.MinValue
        If Me.rdoNationality0.Checked Then
            ' Slot 1 is filled whenever a nationality button is checked, so it alone never counts
            ' as a search condition in the check further down.
            strParams(1) = 0.ToString
        ElseIf Me.rdoNationality1.Checked Then
            strParams(1) = 1.ToString
        Else
            'ここには来ない
        End If

        Dim strTmp As String

        strTmp = Me.txtPersonNo.Text.Trim
        If 0 < strTmp.Length Then
            ' The value is parsed as a Long and then written back with ToString. For example, "
            ' 0012 " becomes "12", so leading zeros and surrounding spaces are dropped.
            If Long.TryParse(strTmp, lng個人番号) = False Then
                ShowErrorMessageInput(Me.lblH_PersonNo.Text & "には数字を入力してください。")
                Me.txtPersonNo.Select()
                Exit Sub
            End If
            strParams(0) = lng個人番号.ToString
        End If

        strTmp = Me.txtFamilyCode.Text.Trim
        If 0 < strTmp.Length Then
            ' The family code reuses the same Long variable and parse rule. An entry of "007" is
            ' stored in slot 2 as "7".
            If Long.TryParse(strTmp, lng個人番号) = False Then
                ShowErrorMessageInput(Me.lblH_FamilyCode.Text & "には数字を入力してください。")
                Me.txtFamilyCode.Select()
                Exit Sub
            End If
            strParams(2) = lng個人番号.ToString
        End If

        '生年月日片がかかっている場合、必ず配列形式に指定がなされている前提
        strTmp = Me.txtPersonBD.Text.Trim
        If 0 < strTmp.Length Then
            If C日付.TryParse(strTmp, dtm生年月日) = False Then
                ShowErrorMessageInput(Me.btnC_PersonBD.Text.Trim + "に日付として使用できない値が入力されています。")
                Me.txtPersonBD.Select()
                Exit Sub
            Else
                ' The last character chooses the precision of slot 7. For a parsed date of 12 May
                ' 1980, text ending in 年 gives "1980", text ending in 月 gives "198005", and
                ' anything else gives "19800512".
                Select Case strTmp(strTmp.Length - 1)
                    Case "年"c
                        strParams(7) = C日付.西暦変換(dtm生年月日, "yyyy")
                    Case "月"c
                        strParams(7) = C日付.西暦変換(dtm生年月日, "yyyyMM")
                    Case Else
                        strParams(7) = C日付.西暦変換(dtm生年月日, "yyyyMMdd")
                End Select
            End If
        End If

        strParams(3) = Me.txtBarcode.Text.Trim

        '氏名_カナ・氏名 種類を考慮しないため 同一
        strParams(5) = StrConv(Me.txtPersonNameKana.Text, VbStrConv.Katakana Or VbStrConv.Narrow)
        strParams(5) = strParams(5).Trim

        strParams(4) = Me.txtPersonName.Text.Trim

        ' Index 0 and no selection (-1) both leave slot 6 empty. Only a later item adds a sex
        ' code.
        If 0 < Me.cmbPersonSex.SelectedIndex Then
            strParams(6) = CType(Me.cmbPersonSex.SelectedItem, ComboItemAttribute).Code
        End If

        strParams(8) = Me.txtRelation.Text.Trim

        Dim flag As Boolean = False
        ' Slots 1 and 6 are skipped, so nationality and sex alone cannot start a search. The loop
        ' stops at the first non-empty slot, and flag then holds True.
        For idx = 0 To 8
            If idx = 1 Or idx = 6 Then
                Continue For
            End If
            flag = 0 < strParams(idx).Length
            If flag Then
                Exit For
            End If
        Next
        If Not flag Then
            ' When sex is the only thing entered, the message asks for another condition besides
            ' it. Otherwise it simply asks for search conditions.
            If 0 < strParams(6).Length Then
                ShowErrorMessageInput(Me.lblH_PersonSex.Text & "以外にも" & Me.btnSearch.Text & "条件を入力してください。")
            Else
                ShowErrorMessageInput(Me.btnSearch.Text & "条件を入力してください。")
            End If
            Me.txtPersonNo.Focus()
            Exit Sub
        End If

        doSearch(strParams)

#Region "日付ポップアップ表示時に閉じる処理が無い為、連続した日付変更が面倒な場合に備える場合に使用"
        ' After the search the search button may no longer take focus. Focus then moves to the
        ' person number box if it is editable, or else to the search-again button.
        If Not Me.btnSearch.CanFocus Then
            If Me.txtPersonNo.CanFocus AndAlso Not Me.txtPersonNo.ReadOnly Then
                Me.txtPersonNo.Focus()
            ElseIf Me.btnSearchAgain.CanFocus Then
                Me.btnSearchAgain.Focus()
            End If
        End If
#End Region
    End Sub

    ''' <summary>
    ''' 「他の人を検索」ボタンを押下された際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSearchAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchAgain.Click
        If Me.mFormState > FormState.OnlyClear_Modify AndAlso Me.mFlagEdited Then
            If MessageBox.Show("編集後、保存されていない情報があります。" & vbNewLine & vbNewLine & "変更を破棄しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Else
                Exit Sub
            End If
        End If
        ' Passing False keeps the search key panel as typed and clears only the age label and
        ' result panels, so another search can start from the same criteria.
        clear(False)
        Me.txtPersonNo.Select()
    End Sub

    ''' <summary>
    ''' 検索条件チェック項目にてエンター押下時にチェック状態を反転する(改造)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkCondition_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' The Enter key flips the sender's checked state. The sender must be a CheckBox or the
        ' cast throws.
        Select Case e.KeyData
            Case Keys.Enter
                With CType(sender, CheckBox)
                    .Checked = Not .Checked
                End With
            Case Else
                'None
        End Select
    End Sub

    ''' <summary>
    ''' コントロールの値を変更したときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EditControl_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' Changes raised while the state is at or below OnlyClear_Modify, such as those from clear
        ' emptying the panels, do not mark the form as edited.
        If Me.mFormState <= FormState.OnlyClear_Modify Then
            Exit Sub
        End If
        'エラー制御じゃないのでサプレスはありえない
        Me.mFlagEdited = True
    End Sub

    ''' <summary>
    ''' チェックボックスリストのチェックを切り替えたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EditControl_ChangedCheckItem(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        ' The edit flag is set through the shared handler first. The count logic below applies
        ' only to cltAddItem.
        Call EditControl_Changed(sender, Nothing)
        If sender Is Me.cltAddItem AndAlso FormState.OnlyClear_Modify <= Me.mFormState Then
            Dim currentCount, newCount As Integer
            ' ItemCheck fires before CheckedItems is updated, so the new count is worked out from
            ' e.CurrentValue and e.NewValue instead of being read back.
            currentCount = Me.cltAddItem.CheckedItems.Count
            newCount = currentCount
            If e.CurrentValue <> CheckState.Checked And e.NewValue = CheckState.Checked Then
                newCount += 1
            ElseIf e.CurrentValue = CheckState.Checked And e.NewValue <> CheckState.Checked Then
                newCount -= 1
            Else
                Exit Sub
            End If
            ' setFixedKindItemSelect is called only when the checked count crosses zero. Going
            ' from 0 to 1 or from 1 to 0 triggers it, while 2 to 3 does not.
            If (currentCount <= 0 And 0 < newCount) OrElse (0 < currentCount And newCount <= 0) Then
                Call setFixedKindItemSelect(Me.isViewReadOnly, newCount)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 閉じるボタンを押下された際の処理
    ''' 与えられた確認と、内容更新の有無を確認する
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.mFormState > FormState.OnlyClear_Modify AndAlso Me.mFlagEdited Then
            If MessageBox.Show("編集後、保存されていない情報があります。" & vbNewLine & vbNewLine & "変更を破棄してこの画面を終了しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Else
                ' Answering No cancels the close and leaves the edits on screen.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' キー入力時の処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' While Ctrl is held and deleting is enabled, the delete button takes the place of the
        ' update button. Form_KeyUp swaps them back.
        If Me.mFormState > FormState.IsInitialized Then
            '登録済みのデータを更新する場合に有効
            If e.Control AndAlso Me.btnActionDelete.Enabled Then
                '[Ctrl]押下時ボタン切り替え
                Me.btnActionDelete.Visible = True
                Me.btnActionUpdate.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' キー放上時の処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' The swap back happens only when Ctrl itself is released and the delete button is
        ' showing, so releasing another key keeps delete visible.
        If e.KeyCode = Keys.ControlKey AndAlso Me.btnActionDelete.Visible Then
            '[Ctrl]押下解除時ボタン切り替え
            Me.btnActionDelete.Visible = False
            Me.btnActionUpdate.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' FORMロード時の処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Call SetFontFamilyForPersonName()
        Call SetFontForPersonNameText(Me.txtPersonName)
        Call SetFontForPersonNameText(Me.txtNowAddress0)
        Call SetFontForPersonNameText(Me.txtNowAddress1)
        Call SetFontForPersonNameText(Me.txtPopularName)
        Call SetFontForPersonNameText(Me.txtMoveAddress0)
        Call SetFontForPersonNameText(Me.txtMoveAddress1)
        Call SetFontForPersonNameText(Me.txtSendAddress0)
        Call SetFontForPersonNameText(Me.txtSendAddress1)
        Call SetFontForPersonNameText(Me.txtSendAddressName)

        ' The extended title is stored as FORM_TITLE_BASE, so later title changes can start from
        ' it.
        Me.Text = Me.Text & " 個別変更"
        Me.FORM_TITLE_BASE = Me.Text

        ' Each panel is visible only in its own gSystemMode. In any other mode both are hidden.
        Me.pnlProvisionFixed.Visible = gSystemMode = cモード.c定額
        Me.pnlProvisionChild.Visible = gSystemMode = cモード.c子育て

        '同じ領域に配置されているので
        Me.pnlProvisionChild.Location = Me.pnlProvisionFixed.Location

        Me.cmbOnLine_Initialize()
        ' The form stays disabled with a wait cursor until Form_Shown has loaded the selection
        ' lists and enables it again.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor '後のデータを読む待機のカーソルは変更後に設定される
    End Sub

    ''' <summary>
    ''' オンライン申請の初期設定
    ''' </summary>
    Private Sub cmbOnLine_Initialize()
        ' The item index matches the stored value: 0 is blank, and 1 and 2 both show the same
        ' label.
        With Me.cmbOnline.Items
            '空き
            .Add("")
            '申請有り（構造上値が1でも2でも項目は一つだけ）
            .Add("オンライン申請")
            .Add("オンライン申請")
        End With
    End Sub

    ''' <summary>
    ''' FORMの表示後の処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks>
    ''' ■検索結果
    ''' ・読み込まれたデータ
    ''' </remarks>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The selection lists are loaded before clear(True), which then resets every panel
        ' including those lists' controls.
        Dim initializedItems As Boolean = initializeSelectItems()
        Call Me.clear(True)

        '各操作パネルのイベントを登録する
        initializeEventHandleOnContainer(CType(Me.pnlPersonKey, Control))
        initializeEventHandleOnContainer(CType(Me.pnlProvisionFixed, Control))
        initializeEventHandleOnContainer(CType(Me.pnlProvisionChild, Control))
        initializeEventHandleOnContainer(CType(Me.pnlCondition, Control))
        initializeEventHandleOnContainer(CType(Me.pnlNowAddress, Control))
        initializeEventHandleOnContainer(CType(Me.pnlForeigner, Control))
        initializeEventHandleOnContainer(CType(Me.pnlRegistrant, Control))
        initializeEventHandleOnContainer(CType(Me.pnlMoveAddress, Control))
        initializeEventHandleOnContainer(CType(Me.pnlSendAddress, Control))
        initializeEventHandleOnContainer(CType(Me.pnlAddItem, Control))
        initializeEventHandleOnContainer(CType(Me.pnlModify, Control))

        ' If the selection lists failed to load, search and clear stay disabled, so no record can
        ' be looked up.
        If Not initializedItems Then
            Me.btnSearch.Enabled = False
            Me.btnClear.Enabled = False
        End If

        Me.Cursor = Cursors.Default '待機のカーソルがある箇所は表示条件を満たせば再度待機のカーソルに切り替わる
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' 生年月日変更通知
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub txtPersonBD_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPersonBD.TextChanged
        ' Text changes made while the form is at or below IsInitialized are ignored, which covers
        ' the panel resets done in clear.
        If Me.mFormState <= FormState.IsInitialized Then
            Exit Sub
        End If

        Dim dtm生年月日 As DateTime = DateTime.MinValue
        C日付.TryParse(Me.txtPersonBD.Text.Trim, dtm生年月日)
        Me.lblPersonAge.Text = String.Empty

    End Sub

    ''' <summary>
    ''' 続柄変更通知
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub txtRelation_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRelation.TextChanged
        If Me.mFormState <= FormState.IsInitialized Then
            Exit Sub
        End If

        ' The relation label is looked up again from the trimmed code on every change after
        ' initialization.
        Me.lblRelationName.Text = Me.getRelationName(Me.txtRelation.Text.Trim)
    End Sub

    ''' <summary>
    ''' 検索条件項目にてエンター押下時に検索を実行する
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント発生引数</param>
    ''' <remarks></remarks>
    Private Sub searchControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPersonName.KeyDown, txtPersonNo.KeyDown, txtPersonNameKana.KeyDown, txtFamilyCode.KeyDown, txtBarcode.KeyDown, rdoNationality1.KeyDown, rdoNationality0.KeyDown, cmbPersonSex.KeyDown, txtPersonBD.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                ' Focus is moved to the search button before clicking, so the current field loses
                ' focus first. PerformClick does nothing when the button cannot be selected.
                If Me.btnSearch.CanFocus Then
                    Me.btnSearch.Focus()
                End If
                Me.btnSearch.PerformClick()
        End Select
    End Sub
#End Region

#Region "[コントロール操作]"

#End Region

#Region "[データ操作]"
    ''' <summary>
    ''' データ退避用データ配列の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub clear(ByRef bolAllClear As Boolean)
        ' The state is reset before the panels are emptied, and setStateView is called last. While
        ' the reset runs the state is UnInitialized, not a searched state.
        Me.mFormState = FormState.UnInitialized

        Me.mFlagEdited = False

        If Me.mData Is Nothing Then
            ' mData holds 76 slots and is allocated only once. Later calls set every slot back to
            ' Nothing.
            ReDim Me.mData(75)
        End If
        Dim idx As Integer
        For idx = 0 To 75
            Me.mData(idx) = Nothing
        Next

        If Me.mInfo Is Nothing Then
            ' mInfo has one row per cモード value and 16 columns. It too is allocated once and then
            ' emptied on each call.
            ReDim Me.mInfo(System.Enum.GetValues(GetType(cモード)).Length - 1, 15)
        End If
        Dim idx2 As Integer
        For idx = 0 To Me.mInfo.GetLength(0) - 1
            For idx2 = 0 To 15
                Me.mInfo(idx, idx2) = Nothing
            Next
        Next

        'Now代わりに
        Me.mServerNow = DateTime.Today

#Region "[検索結果用]"
        '■検索条件パネル
        If bolAllClear Then
            ' True clears the search key panel and both nationality buttons. False keeps them and
            ' blanks only the age label.
            Me.ClearControlOnContainer(Me.pnlPersonKey)
            Me.rdoNationality0.Checked = False
            Me.rdoNationality1.Checked = False
        Else
            Me.lblPersonAge.Text = String.Empty
        End If

        ' The date line is rebuilt on every reset from DATE_DATUM, using Japanese era formatting.
        Me.lblBaseDate.Text = "(" & C日付.和暦変換(DATE_DATUM, "gy年M月d日") & "現在)"

        '■検索結果パネル
        Me.ClearControlOnContainer(Me.pnlProvisionFixed)
        Me.ClearControlOnContainer(Me.pnlProvisionChild)
        Me.ClearControlOnContainer(Me.pnlCondition)
        Me.ClearControlOnContainer(Me.pnlNowAddress)
        Me.ClearControlOnContainer(Me.pnlForeigner)
        Me.ClearControlOnContainer(Me.pnlRegistrant)
        Me.ClearControlOnContainer(Me.pnlMoveAddress)
        Me.ClearControlOnContainer(Me.pnlSendAddress)
        Me.ClearControlOnContainer(Me.pnlAddItem)
        Me.ClearControlOnContainer(Me.pnlModify)
#End Region

        ' The form returns to the modify search-wait state only when the user is allowed to update
        ' the database. Otherwise it waits in show-only mode.
        Dim fs As FormState = FormState.SearchWait_ShowOnly
        If gobjユーザー.IsＤＢ更新可 Then
            fs = FormState.SearchWait_Modify
        End If
        Me.setStateView(fs)
    End Sub

    ''' <summary>
    ''' データを削除するSQLを作成して発行する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function deleteDB() As Boolean
        ' Deletion requires a loaded record in Shown_Modify, a usable delete action and the user's
        ' confirmation. Failing any of these returns False before the database is touched.
        If Me.mFormState <> FormState.Shown_Modify Then
            Return False
        End If
        If Not Me.isUsableActionDelete Then
            Return False
        End If

        Dim strModeName As String = Me.btnActionDelete.Text.Trim
        ' The delete button's own text is used in the prompt and its title, so the wording follows
        ' the button.
        If Not showAskMessage("個人データの" & strModeName & "を行います。" & strModeName & "されたデータを元に戻すことは出来ません。", strModeName) Then
            Return False
        End If

        ' The form is disabled with a wait cursor for the whole transaction and restored at the
        ' end, whether the delete succeeded or failed.
        Me.Enabled = False
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor


        Dim blpResult As Boolean
        blpResult = gobjDB.DbBeginTrans()
        If Not blpResult Then
            Me.ShowErrorMessageDB(strModeName & "準備中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        If blpResult Then
            ' mData(0) holds the record's person number. DirectCast needs it to be a boxed Long.
            Dim lngRecordNo As Long = DirectCast(Me.mData(0), Long)
            ' The history row is written inside the same transaction before the DELETE, so a
            ' failed delete also rolls back the history entry.
            blpResult = gobjHistory.InsertHistoryPerson(lngRecordNo, HistoryAction.DELETE)
            If Not blpResult Then
                Me.ShowErrorMessageDB("処理履歴の登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
            End If

            If blpResult Then
                Dim strSQL As String = "DELETE "
                strSQL &= Me.TableRecipient("個人情報")
                ' The WHERE clause matches a single 個人番号, built from the numeric Long value.
                strSQL &= " WHERE [個人番号]=" & lngRecordNo.ToString
                strSQL &= ";"
                blpResult = gobjDB.DbExecute(strSQL, 60)
                If Not blpResult Then
                    Me.ShowErrorMessageDB("個人情報の削除中にエラーが発生しました。", gobjDB.エラー内容)
                End If
            End If

        End If

        ' Commit runs only when every earlier step succeeded. Each failure shows its own message
        ' and leaves blpResult False.
        If blpResult Then
            blpResult = gobjDB.DbCommitTrans()
            If Not blpResult Then
                Me.ShowErrorMessageDB(strModeName & "の処理中にエラーが発生しました。", gobjDB.エラー内容)
            End If
        End If

        If Not blpResult Then
            ' Any False result ends in a rollback, including a failed commit.
            gobjDB.DbRollbackTrans()
        End If

        Me.Cursor = Cursors.Default '待機のカーソルがある箇所は表示条件を満たせば再度待機のカーソルに切り替わる
        Me.UseWaitCursor = False
        Me.Enabled = True

        ' The caller resets the screen only when this returns True.
        Return blpResult
    End Function

#End Region
End Class

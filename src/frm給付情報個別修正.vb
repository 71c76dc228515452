' Looks up one benefit record by barcode or by the search boxes, shows its household members, and
' lets the operator change the representative, update the record or delete it. mFormState gates
' the handlers. Update, delete and selection changes are ignored until a record is Shown, a
' changed representative marks the form Edited, and closing while Edited asks for confirmation.
' Representative edits are held in the mE代表者 fields and compared with the saved m代表者/m国籍区分 values
' until an update succeeds. gobjDBRelate.IsUnlockPaySum(m進捗状況I) decides whether amounts may still
' change and whether a delete needs a second warning.
Option Explicit On

Imports EturanKanri.EnumCommon
Imports EturanKanri.EnumKaisekiClass

Partial Public Class frm給付情報個別修正
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' At most one logo panel is visible, the one matching the current ActionMode, and none if the
    ''' mode matches no panel. The button images are picked from arrays indexed by ColorMode's hash
    ''' code, so each array needs an entry for every value that can produce.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        With ActionMode()
            pnlLogo0.Visible = (.Equals(ActionModeIndex.臨時給付))
            pnlLogo1.Visible = (.Equals(ActionModeIndex.子育給付))
            pnlLogo2.Visible = (.Equals(ActionModeIndex.臨給年金))
        End With
        With ColorMode()
            btnSearch.BackgroundImage = IMAGE_SEARCH_BUTTON_BACK(.GetHashCode)
            btnClear.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
            btnUpdate.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
            btnDelete.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
            btnClose.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
        End With
    End Sub

#Region "Handle an Event of Actions"

#Region "Handles Event and check FormState"

    ''' <summary>
    ''' Controls are cleared before the data, then focus returns to the barcode box so the next
    ''' record can be scanned straight away.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        clearControl()
        clearData()
        txtBarcode.Select()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form stays disabled only while deleteData runs. The clear is triggered after the form is
    ''' re-enabled because PerformClick raises no Click on a button that cannot be selected.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If (mFormState < FormState.Shown) Then
            Exit Sub
        End If
        If (askDeleteAction() = False) Then
            Exit Sub
        End If
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Dim isOK As Boolean = deleteData()
        If (isOK = True) Then
            Call ShowInformationMessage("給付情報を削除しました。", "給付情報削除")
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False
        If (isOK = True) Then
            btnClear.PerformClick()
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        keywordSearch()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        If (mFormState < FormState.Shown) Then
            Exit Sub
        End If
        ' Long.MinValue and Integer.MinValue together mean no representative; unchecking
        ' chkHouseholder sets them. A changed representative is always confirmed with No as the
        ' default. When the record is locked, the prompt warns that amounts will not be updated,
        ' but the update still proceeds if the operator answers Yes.
        If (mE代表者個人番号L = Long.MinValue AndAlso mE代表者国籍区分I = Integer.MinValue) Then
            Call ShowErrorMessageInput("代表者が指定されていません。")
            Exit Sub
        ElseIf (mE代表者個人番号L <> m代表者個人番号L) Then
            If (gobjDBRelate.IsUnlockPaySum(m進捗状況I) = True) Then
                If (MessageBox.Show("代表者が変更されています。" & vbCrLf &
                                    "更新を行いますか？",
                                    "給付情報更新",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                    Exit Sub
                End If
            Else
                If (MessageBox.Show("振込み済みの給付情報です。" &
                                    "給付額の更新は行われません。" & vbCrLf &
                                    "代表者の変更を行いますか？",
                                    "給付情報更新",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                    Exit Sub
                End If
            End If
        ElseIf (mE代表者国籍区分I <> m国籍区分I) Then

        ElseIf (gobjDBRelate.IsUnlockPaySum(m進捗状況I) = False) Then
            Call ShowErrorMessageCommon("振込み済みの給付情報です。" & vbCrLf &
                                        "給付額の更新を行うことはできません。",
                                        "給付情報更新")
            Exit Sub
        End If
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Dim isOK As Boolean = updateData()
        If (isOK = True) Then
            Call ShowInformationMessage("給付情報を更新しました。", "給付情報更新")
            ' The saved representative takes the edited values before setPersonDataOrder and
            ' showData run, so the reordering and the redisplay both use the new representative.
            ' Setting Shown afterwards stops the close prompt.
            If (mE代表者個人番号L <> m代表者個人番号L OrElse mE代表者国籍区分I <> m国籍区分I) Then
                m代表者個人番号L = mE代表者個人番号L
                m国籍区分I = mE代表者国籍区分I
                setPersonDataOrder()
            End If
            showData()
            btnUpdate.Enabled = True
            btnDelete.Enabled = isUsableDelete
            mFormState = FormState.Shown
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' The guards skip changes made while the form is being filled and changes with no valid active
    ''' person. Example: the saved representative has 個人番号 X. Unchecking sets the sentinels and
    ''' Edited. Checking again on that same person gives mE代表者個人番号L = X = m代表者個人番号L, so the state
    ''' goes back to Shown. Checking on another person leaves it Edited.
    ''' </summary>
    Private Sub chkHouseholder_CheckedChanged(sender As Object, e As EventArgs) Handles chkHouseholder.CheckedChanged
        If (mFormState < FormState.Shown) Then
            Exit Sub
        ElseIf (mIndexActivePerson < 0 Or mIndexActivePerson >= m世帯人数I) Then
            Exit Sub
        End If
        If (chkHouseholder.Checked = True) Then
            If (mE代表者個人番号L = m個人番号L(mIndexActivePerson)) Then
            Else
                mE代表者個人番号L = m個人番号L(mIndexActivePerson)
                mE代表者国籍区分I = m個人国籍区分I(mIndexActivePerson)
                If (mE代表者個人番号L = m代表者個人番号L) Then
                    mFormState = FormState.Shown
                Else
                    mFormState = FormState.Edited
                End If
            End If
        Else
            mE代表者個人番号L = Long.MinValue
            mE代表者国籍区分I = Integer.MinValue
            mFormState = FormState.Edited
        End If
    End Sub

    ''' <summary>
    ''' Only rows whose Tag converts to True are shown as a person. A row with no Tag converts to
    ''' False and is skipped.
    ''' </summary>
    Private Sub dgvFamilyInfo_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvFamilyInfo.CurrentCellChanged
        If (mFormState < FormState.Shown) Then Exit Sub
        Dim objRow As DataGridViewRow = dgvFamilyInfo.CurrentRow
        If (objRow IsNot Nothing AndAlso CBool(objRow.Tag) = True) Then
            ' mFormState stays at Setting while showPersonData fills the person's controls, and
            ' returns to its previous value afterwards.
            Dim keepFormState As FormState = mFormState
            mFormState = FormState.Setting
            showPersonData(objRow.Index)
            mFormState = keepFormState
        End If
    End Sub

    ''' <summary>
    ''' Releases the master list that barcodeSearch loads once and then reuses.
    ''' </summary>
    Private Sub Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If (mMasterAddItem IsNot Nothing) Then
            mMasterAddItem.Clear()
            mMasterAddItem = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only the Edited state prompts. No is the default button, so pressing Enter keeps the form
    ''' open with its edits.
    ''' </summary>
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If (mFormState = FormState.Edited) Then
            If (MessageBox.Show("編集後、保存されていない情報があります。" & vbCrLf &
                                vbCrLf &
                                "変更を破棄してこの画面を終了しますか？",
                                Me.Text,
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' In both arrays, index 0 holds the label's own colour and font as set at load. Index 1 holds
    ''' lblDV's colour and a bold copy of the same font name and size.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mFormState = FormState.UnInitialized

        COLOR_CLASSIFICATION = {lblClassification.ForeColor, lblDV.ForeColor}
        With lblClassification
            FONT_CLASSIFICATION = {.Font,
                                   New Font(.Font.Name, .Font.Size,
                                       FontStyle.Bold)}
        End With
        clearControl()
        clearData()

        SetFontFamilyForPersonName()
        SetFontForPersonNameText(txtPersonName)
        SetFontForPersonNameText(lblAddress0)
        SetFontForPersonNameText(lblAddress1)
        SetFontForPersonNameText(lblMoveAddress0)
        SetFontForPersonNameText(lblMoveAddress1)
        SetFontForPersonNameList(col漢字氏名)
        ' The header label is sized to span both name text boxes, less one pixel.
        lblH_PersonName.Height = txtPersonName.Height + txtPersonNameKana.Height - 1
    End Sub

    Private Sub SearchControl_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBarcode.KeyDown, txtPersonBD.KeyDown, txtPersonNameKana.KeyDown, txtPersonName.KeyDown,
                                                                                 txtPersonNo.KeyDown, txtAddressCode.KeyDown, txtProvideNo.KeyDown, txtSendDocNo.KeyDown
        ' KeyData includes modifier keys, so only a plain Enter with no Shift, Ctrl or Alt
        ' triggers a search.
        With e.KeyData
            If (.Equals(Keys.Enter)) Then
                ' Enter in the barcode box runs the barcode lookup directly. Enter in any other
                ' search box moves focus to the search button when it can take focus, then clicks
                ' it.
                If (sender.Equals(txtBarcode)) Then
                    barcodeSearch()
                Else
                    If (btnSearch.CanFocus) Then
                        btnSearch.Focus()
                    End If
                    btnSearch.PerformClick()
                End If
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Returns False without asking when deleting is not allowed, because Exit Function returns the
    ''' Boolean default. No is the default button when the household has members, and Yes when it
    ''' has none. A locked record needs a second, warning-style confirmation.
    ''' </summary>
    Private Function askDeleteAction() As Boolean
        If (isUsableDelete = False) Then
            Exit Function
        End If
        Dim msg As String
        Dim llButton As MessageBoxDefaultButton
        If (m世帯人数I > 0) Then
            llButton = MessageBoxDefaultButton.Button2
        Else
            llButton = MessageBoxDefaultButton.Button1
        End If
        msg = "給付情報を削除します。" & vbCrLf &
              "削除した情報を元に戻すことはできません。" & vbCrLf &
              vbCrLf &
              "処理を行いますか？"
        If (MessageBox.Show(msg,
                            "給付情報削除",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question,
                            llButton) <> Windows.Forms.DialogResult.Yes) Then
            Return False
        End If
        If (gobjDBRelate.IsUnlockPaySum(m進捗状況I) = False) Then
            msg = "振込み済みの給付情報を削除します。" & vbCrLf &
                  "削除した情報を元に戻すことはできません。" & vbCrLf &
                  vbCrLf &
                  "本当に処理を行いますか？"
            If (MessageBox.Show(msg,
                                "給付情報削除",
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Warning,
                                MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes) Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The trimmed text is checked for emptiness here so that whitespace-only input is rejected
    ''' before the form is disabled around the lookup.
    ''' </summary>
    Private Function barcodeSearch() As Boolean
        Dim strBarcode As String = txtBarcode.Text.Trim()
        Dim isOK As Boolean
        If (String.IsNullOrEmpty(strBarcode)) Then
            Call ShowErrorMessageInput("バーコードを入力してください。")
            txtBarcode.SelectAll()
            Return False
        End If
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        isOK = barcodeSearch(strBarcode)
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False
        Return isOK
    End Function

    ''' <summary>
    ''' All search box texts are captured before the lookup so that a failed search can clear the
    ''' form and then put back exactly what the operator typed.
    ''' </summary>
    Private Function barcodeSearch(ByRef strBarcode As String) As Boolean
        Dim keepAddressCode, keepBarcode, keepPersonBD, keepPersonName, keepPersonNameKana, keepPersonNo, keepProvideNo As String
        Dim isOK As Boolean
        Dim keepSendDocNo As String
        If (String.IsNullOrEmpty(strBarcode)) Then
            Call ShowErrorMessageInput("バーコードを指定してください。")
            Return False
        End If
        keepBarcode = txtBarcode.Text
        keepProvideNo = txtProvideNo.Text
        keepSendDocNo = txtSendDocNo.Text
        keepPersonNameKana = txtPersonNameKana.Text
        keepPersonName = txtPersonName.Text
        keepPersonBD = txtPersonBD.Text
        keepPersonNo = txtPersonNo.Text
        keepAddressCode = txtAddressCode.Text
        ' The master list is fetched only once per form and cached. If it cannot be obtained, the
        ' search fails without querying the record.
        If (mMasterAddItem Is Nothing) Then
            mMasterAddItem = GetAddItemCodeMaster()
        End If
        isOK = Not (mMasterAddItem Is Nothing)
        If (isOK = True) Then
            isOK = barcodeSearch_GetData(strBarcode)
        End If
        If (isOK = True) Then
            showData()
        End If
        ' On failure, clearData and clearControl wipe both the partial result and the search
        ' boxes. The saved texts are then restored so the operator can correct the input and try
        ' again.
        If (isOK = False) Then
            clearData()
            clearControl()
            txtBarcode.Text = keepBarcode
            txtProvideNo.Text = keepProvideNo
            txtSendDocNo.Text = keepSendDocNo
            txtPersonNameKana.Text = keepPersonNameKana
            txtPersonName.Text = keepPersonName
            txtPersonBD.Text = keepPersonBD
            txtPersonNo.Text = keepPersonNo
            txtAddressCode.Text = keepAddressCode
        End If
        ' Update and delete are enabled only after a successful lookup. The delete button also
        ' depends on isUsableDelete, and the state becomes Shown so the other handlers start
        ' accepting input.
        If (isOK = True) Then
            btnUpdate.Enabled = True
            btnDelete.Enabled = isUsableDelete
            mFormState = FormState.Shown
        End If
        Return isOK
    End Function

#End Region

End Class

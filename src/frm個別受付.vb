' Drives this form's F-key menu, search entry, bank and passbook entry, per-person flags and form
' lifecycle for the household held in m世帯コードL. OnKeyDown routes F1–F12 to their buttons. While
' Ctrl is held, each function switches to its alternate action once mFormState reaches that
' function's ShowSecretState, and releasing Ctrl calls resetFunctionSelectView. Tracked edits move
' mFormState to Edited, which OnFormClosing checks before closing. Handlers skip their work while
' the state is below Shown, and the state is set to Setting around code-driven control changes.
' The reset branch of F10 clears the household's processing inside one database transaction and
' then re-runs the F5 action.
Imports DBUtil
Imports gMain.pGlobal
Imports ShareFunction3

Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

#Region "メニュー"

    ''' <summary>
    ''' Plain F10 runs the export branch and Ctrl+F10 runs the reset branch. IsSecretView is set in
    ''' OnKeyDown while Ctrl is held, and OnKeyUp calls resetFunctionSelectView when Ctrl is
    ''' released.
    ''' </summary>
    Private Sub ActionFunction10(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF10.Click

        If Not objFunction(9).IsSecretView Then

            'F10:ハガキCSV作成機能実行
            Me.Enabled = False
            ' The form stays disabled, with a wait cursor, for as long as createExcelFormCopy
            ' runs. An empty returned path skips the open prompt below.
            Me.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor

            Dim fileSaveTo As String = createExcelFormCopy(m世帯コードL)
            ' DoEvents handles messages queued during the export while the form is still disabled,
            ' so clicks made during the wait reach a disabled form.
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            Me.UseWaitCursor = False
            Me.Enabled = True

            resetFunctionSelectView()
            If Not String.IsNullOrEmpty(fileSaveTo) Then
                If MessageBox.Show("保存したファイルを開きますか？", Me.Text, _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Process.Start opens the saved file with the application associated with its
                    ' extension.
                    System.Diagnostics.Process.Start(fileSaveTo)
                Else
                    Me.ShowInformationMessage("ファイルを保存しました。", Me.Text)
                End If
            End If

        Else

            'F10:初期化機能実行
            Dim msg As String
            msg = "以下の申し込みを発送済みの状態に戻します。"
            msg &= vbCrLf & vbCrLf
            ' The payment number is left-padded with zeros to the barcode's length. For example,
            ' 123 with an 8-character barcode shows as 00000123. The representative's name is
            ' added only when the household has at least one member.
            msg &= "  支給番号：" & m支給番号L.ToString.PadLeft(Me.mバーコードS.Length, "0"c)
            If m世帯人数I > 0 Then
                msg &= vbCrLf & "  代表者氏名：" & Me.m漢字氏名S(0)
            End If
            msg &= vbCrLf & vbCrLf & "これまでに行われた処理は全て初期化され、"
            msg &= vbCrLf & "元に戻すことはできません。"
            msg &= vbCrLf & vbCrLf & "初期化を実行しますか？"


            ' Both reset confirmations default to No (Button2), so pressing Enter alone cancels.
            ' Any answer other than Yes restores the function view and changes nothing.
            If MessageBox.Show(msg, "リセット", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then

                resetFunctionSelectView()
                Exit Sub
            End If


            ' A second warning appears only when IsUnlockPaySum returns False for the current
            ' progress state; its text says transfer data was already output. Declining it also
            ' aborts the reset.
            If Not gobjDBRelate.IsUnlockPaySum(m進捗状況I) Then
                msg = "この申し込みは振込データが出力済みとなっています。"
                msg &= vbCrLf & vbCrLf & "設定された給付額も含め、全ての処理が初期化され、"
                msg &= vbCrLf & "元に戻すことはできません。"
                msg &= vbCrLf & vbCrLf & "初期化を実行しますか？"
                If MessageBox.Show(msg, "リセット", _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then

                    resetFunctionSelectView()
                    Exit Sub
                End If
            End If



            ' IsBankInfoFormat is always False in this class. The account-data question is
            ' therefore asked whenever m支給方法区分C differs from Nothing, and account data is kept
            ' when no payment method is set.
            Dim IsKillBankInfo As Boolean = Me.IsBankInfoFormat
            If Not IsKillBankInfo AndAlso m支給方法区分C <> Nothing Then
                msg = "この申し込みに設定されている口座情報も削除しますか？"
                IsKillBankInfo = (MessageBox.Show(msg, "口座情報削除", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes)
            End If

            ' The history batch is cleared before the transaction and inserted inside it, after
            ' the three Format steps, so the history rows commit or roll back together with the
            ' reset.
            gobjHistory.BatchTargetClear()
            Dim IsBeginTrans As Boolean = gobjDB.DbBeginTrans
            If Not IsBeginTrans Then
                ShowErrorMessageDB("初期化処理の準備中にエラーが発生しました。", gobjDB.エラー内容)
            End If

            ' IsBeginTrans doubles as the success flag. Each step runs only if every earlier step
            ' succeeded, and the first failure skips everything after it, including the commit.
            If IsBeginTrans Then
                IsBeginTrans = FormatProvision(m世帯コードL)
            End If
            If IsBeginTrans Then
                ' Account data is deleted only when the user agreed to it above.
                If IsKillBankInfo Then IsBeginTrans = FormatPayInfo(m世帯コードL)
            End If
            If IsBeginTrans Then
                IsBeginTrans = FormatPersonDecline(m世帯コードL)
            End If

            If IsBeginTrans Then
                IsBeginTrans = gobjHistory.BatchInsertHistory
                If Not IsBeginTrans Then
                    ShowErrorMessageDB("処理履歴の登録中にエラーが発生しました。", gobjHistory.ErrorMessage)
                End If
            End If
            If IsBeginTrans Then
                IsBeginTrans = gobjDB.DbCommitTrans()
                If Not IsBeginTrans Then
                    ShowErrorMessageDB("初期化処理中にエラーが発生しました。", gobjDB.エラー内容)
                End If
            End If
            ' A failure at any point from begin through commit ends in a rollback.
            If Not IsBeginTrans Then gobjDB.DbRollbackTrans()

            If IsBeginTrans Then
                Me.ShowInformationMessage("初期化を実行しました。", "リセット")
                ' Setting Shown replaces any Edited state, so OnFormClosing does not report
                ' unsaved changes for the reset record. The F5 action is then called with the same
                ' sender and arguments.
                mFormState = FormState.Shown
                Me.ActionFunction05(sender, e)
            End If


        End If
    End Sub

    Private Sub ActionFunction11(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click

        ' With Ctrl held, F11 opens the processing history for the current barcode; otherwise it
        ' opens the date history for the household. Each dialog is modal and is disposed once it
        ' closes.
        If objFunction(10).IsSecretView Then
            '処理履歴機能実行
            Dim frmH As New frm履歴情報(Me.mバーコードS)
            frmH.ShowDialog(Me)
            frmH.Dispose()
            frmH = Nothing
        End If

        If Not objFunction(10).IsSecretView Then
            Dim frmH As New frm日付履歴表示(gSystemMode, m国籍区分I, m世帯コードL)
            frmH.ShowDialog(Me)
            frmH.Dispose()
            frmH = Nothing
        End If

        resetFunctionSelectView()

    End Sub

    Private Sub ActionFunction12(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        ' Closing passes through OnFormClosing, which can cancel the close when unsaved edits
        ' exist.
        Me.Close()
    End Sub

#End Region

#Region "氏名の連動"


    ''' <summary>
    ''' When an empty account-name box gets focus, it is filled with the first member's kana name,
    ''' but only if the household has members and the account's key fields are filled. For the bank
    ''' box that means one of three account-type radios plus bank and branch codes. For the passbook
    ''' box it means both passbook numbers.
    ''' </summary>
    Private Sub AccountName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                                     Handles txtAccountName.GotFocus, txtBookAccountName.GotFocus

        Dim ctlAccountName As TextBox = CType(sender, TextBox)
        ' Existing text, including an earlier autofill, is never overwritten.
        If ctlAccountName.Text.Trim.Length > 0 Then Exit Sub

        Dim IsTrans As Boolean = (m世帯人数I > 0)
        If IsTrans Then
            If ctlAccountName.Equals(txtAccountName) Then

                Dim IsBankTransizeAccountType As Boolean = (rdoBankItem0.Checked OrElse rdoBankItem1.Checked OrElse rdoBankItem4.Checked)

                IsTrans = IsBankTransizeAccountType
                If IsTrans Then IsTrans = txtBankNameNo.Text.Trim.Length > 0
                If IsTrans Then IsTrans = txtBranchNameNo.Text.Trim.Length > 0
            Else
                IsTrans = txtBookNo0.Text.Trim.Length > 0
                If IsTrans Then IsTrans = txtBookNo1.Text.Trim.Length > 0
            End If
        End If

        If IsTrans Then
            ctlAccountName.Text = mカナ氏名S(0)
            ' SelectAll lets the user replace the suggestion simply by typing.
            ctlAccountName.SelectAll()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Resolves bank and branch codes to names or opens search dialogs. With both codes filled, the
    ''' names are looked up. With only a bank code and the bank box as sender, the bank name is
    ''' looked up. A branch code without a bank code gives an input error. An empty bank box as
    ''' sender opens the bank search. Every other case falls through to the branch search with
    ''' whatever bank code is present, possibly empty.
    ''' </summary>
    Private Sub BankCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtBankNameNo.DoubleClick, txtBranchNameNo.DoubleClick

        Dim strBankNameNo As String = txtBankNameNo.Text.Trim
        Dim strBranchNameNo As String = txtBranchNameNo.Text.Trim
        If strBankNameNo.Length > 0 And strBranchNameNo.Length > 0 Then
            setBankName(strBankNameNo, strBranchNameNo)
            CType(sender, TextBoxNumber).Select()
            Exit Sub
        End If

        If strBankNameNo.Length > 0 And sender.Equals(txtBankNameNo) Then
            Me.setBankName(strBankNameNo, Nothing)
            txtBankNameNo.Select()
            Exit Sub

        ElseIf strBranchNameNo.Length > 0 And sender.Equals(txtBranchNameNo) Then
            Me.ShowErrorMessageInput(lblH_BankName.Text & "の値を入力してください。")
            txtBankNameNo.Select()
            Exit Sub

        ElseIf (strBankNameNo.Length < 1 And strBranchNameNo.Length < 1 Or _
                strBankNameNo.Length < 1 And sender.Equals(txtBankNameNo)) AndAlso sender.Equals(txtBankNameNo) Then

            Dim dlg As New frm銀行検索
            dlg.ShowDialog(Me)
            ' Both dialogs return their selection in Tag as a string array. A Tag of Nothing means
            ' nothing was selected.
            Dim IsDialogOK As Boolean = (dlg.Tag IsNot Nothing)
            If IsDialogOK Then
                Dim retStr As String() = CType(dlg.Tag, String())
                txtBankNameNo.Text = retStr(0)
                lblBankName.Text = retStr(1)
                strBankNameNo = retStr(0).Trim
            End If
            dlg.Dispose()
            dlg = Nothing
            If Not IsDialogOK Then
                txtBankNameNo.Select()
                Exit Sub
            End If

            If strBranchNameNo.Length > 0 Then

                ' When a branch code was already entered, the branch search is skipped and only
                ' the names are looked up.
                Me.setBankName(strBankNameNo, strBranchNameNo, False)
                txtBranchNameNo.Select()
                Exit Sub

            End If
        End If

        ' The branch search returns bank code, bank name, branch code and branch name in Tag
        ' elements 0–3. On cancel the boxes keep their values, and focus still moves to the branch
        ' box.
        Dim dlgBr As New frm銀行支店検索(strBankNameNo)
        dlgBr.ShowDialog(Me)
        Dim IsDialogOKBr As Boolean = (dlgBr.Tag IsNot Nothing)
        If IsDialogOKBr Then
            Dim retStr As String() = CType(dlgBr.Tag, String())
            txtBankNameNo.Text = retStr(0)
            lblBankName.Text = retStr(1)
            txtBranchNameNo.Text = retStr(2)
            lblBranchName.Text = retStr(3)
        End If
        dlgBr.Dispose()
        dlgBr = Nothing

        txtBranchNameNo.Select()
    End Sub

    Private Sub BankCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtBankNameNo.KeyDown, txtBranchNameNo.KeyDown

        ' KeyData must be exactly Enter, so combinations such as Shift+Enter do nothing.
        Select Case e.KeyData
            Case Keys.Enter
                Me.BankCode_DoubleClick(sender, e)
        End Select
    End Sub

    Private Sub btnFamilyInfoNarrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnFamilyInfoNarrow.Click

        setFamilyInfoWide(False)
        ' Focus goes back to the grid after its layout is switched.
        Me.dgvFamilyInfo.Focus()
    End Sub

    Private Sub btnFamilyInfoWide_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnFamilyInfoWide.Click

        setFamilyInfoWide(True)
        Me.dgvFamilyInfo.Focus()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Dim IsSearch As Boolean = False

        ' A non-empty person number takes precedence over the name-based search. Only a successful
        ' search is added to the search history.
        Dim strKeyPersonNo As String = txtPersonNo.Text.Trim()
        If Not String.IsNullOrEmpty(strKeyPersonNo) Then

            IsSearch = doSearch(SearchKind.KeyPersonNo, True)
        Else

            IsSearch = doSearch(SearchKind.KeyPersonName, True)
        End If

        If IsSearch Then Me.addSearchHistory()
    End Sub

    Private Sub chkPersonState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles chkRepayment.KeyDown, chkRescission.KeyDown, chkDecline.KeyDown, chkDeputyApply.KeyDown

        ' Enter toggles the checkbox, which raises CheckedChanged and therefore
        ' EditControl_Changed. The key is ignored until the form has been shown.
        If mFormState < FormState.Shown Then Exit Sub

        Select Case e.KeyData
            Case Keys.Enter
                Dim cell As CheckBox = CType(sender, CheckBox)
                cell.Checked = Not cell.Checked
        End Select
    End Sub


    Private Sub chkNotReach_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkNotReach.CheckedChanged

        If mFormState < FormState.Shown Then Exit Sub

        ' The flag is written out at once through updateDBNotReachState instead of marking the
        ' form Edited. This happens only when both the checkbox and its parent are visible and
        ' enabled.
        If chkNotReach.Parent.Visible AndAlso chkNotReach.Visible AndAlso _
           chkNotReach.Parent.Enabled AndAlso chkNotReach.Enabled Then

            m申請勧奨不達B = chkNotReach.Checked
            Me.updateDBNotReachState(True)

        End If

    End Sub

    Private Sub chkNotReach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles chkNotReach.KeyDown

        If mFormState < FormState.Shown Then Exit Sub

        Select Case e.KeyData
            Case Keys.Enter
                Dim cell As CheckBox = CType(sender, CheckBox)
                cell.Checked = Not cell.Checked
        End Select
    End Sub

    Private Sub dgvFamilyInfo_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles dgvFamilyInfo.CellMouseDown


        ' Negative indexes are header cells and are ignored. A right-click selects the row, giving
        ' the copy menu the selected row it requires.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

            If e.Button = Windows.Forms.MouseButtons.Right Then
                dgvFamilyInfo.Rows(e.RowIndex).Selected = True
            End If

        End If
    End Sub

    Private Sub dgvFamilyInfo_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dgvFamilyInfo.CurrentCellChanged

        If mFormState < FormState.Shown Then Exit Sub
        Dim selectedRow As DataGridViewRow = dgvFamilyInfo.CurrentRow
        ' Only rows whose Tag converts to True load a person, and CBool of a Nothing Tag gives
        ' False. The state is Setting while showPersonData fills the controls and is restored
        ' afterwards, so an Edited state survives switching persons.
        If Not selectedRow Is Nothing AndAlso CBool(selectedRow.Tag) Then

            Dim keepFormState As FormState = mFormState
            mFormState = FormState.Setting
            showPersonData(selectedRow.Index)
            mFormState = keepFormState

        End If
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        MyBase.OnFormClosed(e)

        If Not mMasterAddItem Is Nothing Then
            mMasterAddItem.Clear()
            mMasterAddItem = Nothing
        End If

        If Not mStripItemCopy Is Nothing Then
            ' The Click handler is detached before the menu is cleared and disposed. The copy item
            ' is disposed separately because it is no longer in the cleared Items collection.
            RemoveHandler mStripItemCopy.Click, AddressOf StripItemCopy_Click
        End If
        If Not mContextMenu Is Nothing Then
            mContextMenu.Items.Clear()
            mContextMenu.Dispose()
            mContextMenu = Nothing
        End If
        If Not mStripItemCopy Is Nothing Then
            mStripItemCopy.Dispose()
            mStripItemCopy = Nothing
        End If
        If Not mPersonToolTip Is Nothing Then
            mPersonToolTip.Dispose()
            mPersonToolTip = Nothing
        End If
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)

        ' Only the Edited state triggers the prompt. Its default button is No, and any answer
        ' other than Yes keeps the form open.
        If Me.mFormState = FormState.Edited Then
            If MessageBox.Show("編集後、保存されていない情報があります。" & vbCrLf & vbCrLf & _
                               "変更を破棄してこの画面を終了しますか？", _
                               Me.Text, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then

                e.Cancel = True
            End If
        End If


        ' This disposal runs even when the close was cancelled above.
        If Not dialogSearchLog Is Nothing Then
            dialogSearchLog.Dispose()
            dialogSearchLog = Nothing
        End If

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        ' The alternate views are refreshed before the F-key dispatch, so Ctrl+F10 reaches the
        ' reset branch with a single keystroke.
        If e.Control Then
            Dim i As Integer
            For i = 0 To objFunction.Length - 1
                objFunction(i).IsSecretView = mFormState >= objFunction(i).ShowSecretState
            Next
        End If
        ' The dispatch compares KeyCode, not KeyData, so modifiers do not stop the button click.
        Select Case e.KeyCode
            Case Keys.F1 : Me.btnF01.PerformClick()
            Case Keys.F2 : Me.btnF02.PerformClick()
            Case Keys.F3 : Me.btnF03.PerformClick()
            Case Keys.F4 : Me.btnF04.PerformClick()
            Case Keys.F5 : Me.btnF05.PerformClick()
            Case Keys.F6 : Me.btnF06.PerformClick()
            Case Keys.F7 : Me.btnF07.PerformClick()
            Case Keys.F8 : Me.btnF08.PerformClick()
            Case Keys.F9 : Me.btnF09.PerformClick()
            Case Keys.F10 : Me.btnF10.PerformClick()
            Case Keys.F11 : Me.btnF11.PerformClick()
            Case Keys.F12 : Me.btnF12.PerformClick()
        End Select
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyUp(e)
        If e.KeyCode = Keys.ControlKey Then resetFunctionSelectView()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        SetSaveImageDirectryPath()

        SetFontFamilyForPersonName()
        SetFontForPersonNameText(Me.txtPersonName)
        SetFontForPersonNameText(Me.lblAddress0)
        SetFontForPersonNameText(Me.lblAddress1)
        SetFontForPersonNameText(Me.lblMoveAddress0)
        SetFontForPersonNameText(Me.lblMoveAddress1)
        SetFontForPersonNameList(Me.col漢字氏名)

        SetFontForPersonNameText(Me.lblSendName)

        ' One flag sets the visibility of the add-item label, the combo box and the grid column
        ' together.
        Dim IsShowAddItemVisible As Boolean = IsShowAddItem
        Me.lblH_AddItem.Visible = IsShowAddItemVisible
        Me.lblAddItem.Visible = IsShowAddItemVisible
        Me.cmbAddItem.Visible = IsShowAddItemVisible
        Me.col加算対象.Visible = IsShowAddItemVisible

        ' Designer colours and fonts are captured before any control is restyled. The second
        ' classification font is a bold copy of the first.
        Me.COLOR_PROGRESS = New Color() {Me.lblProgressAccept.BackColor, Me.lblProgressPost.BackColor, Me.lblProgressExamine.BackColor}
        Me.FONT_PROGRESS = New Font() {lblProgressAccept.Font, lblProgressPost.Font, lblProgressExamine.Font}
        Me.COLOR_CLASSIFICATION = New Color() {Me.lblClassification.ForeColor, Me.lblDV.ForeColor}
        Me.FONT_CLASSIFICATION = New Font() {Me.lblClassification.Font, _
                                            New Font(lblClassification.Font.Name, lblClassification.Font.Size, FontStyle.Bold)}

        ' F6 is disabled in the normal view, and its alternate caption is set only for users
        ' allowed to update the database.
        objFunction(5).EnabledNormal = False

        ' The search-history alternate for F1 is enabled only when the detail setting equals "1".
        ' The settings lookup is skipped in design mode.
        If Not Me.DesignMode AndAlso m詳細設定.詳細設定検索() Then
            mUseSearchLog = String.Equals(m詳細設定.機能使用_検索表示履歴, "1")
        End If

        If mUseSearchLog Then
            objFunction(0).TextSecret = "検索履歴"
            objFunction(0).EnabledSecret = True
            objFunction(0).ShowSecretState = FormState.SearchWait
        End If
        objFunction(1).TextSecret = "1件前を" & vbCrLf & "表示"
        objFunction(1).EnabledSecret = False
        objFunction(1).ShowSecretState = FormState.SearchWait


        If gobjユーザー.IsＤＢ更新可 Then
            objFunction(5).TextSecret = "申請情報" & vbCrLf & "修正"
        End If

        ' Users with reference restrictions get no captions for the reset and processing-history
        ' alternates.
        If Not IsSearchOnly Then objFunction(9).TextSecret = "リセット"
        If Not IsSearchOnly Then objFunction(10).TextSecret = "処理履歴"

        ' Only one of the two progress tab pages is kept, chosen by IsFormRepayment.
        If Me.IsFormRepayment Then
            tabProgressInfo.TabPages.Remove(tbpProgressShow)
            ' Mono's tab control leaves the page that takes the removed selected page's place hidden.
            tabProgressInfo.SelectedTab.Show()
        Else
            tabProgressInfo.TabPages.Remove(tbpProgressShowRepayment)
        End If

        initializeShowOnlyControls()

        Me.cmbReason.Tag = Nothing

        mSearchHistory = New ArrayList
        Me.clearControl()
        setBankInfoControls()
        Me.initializeMemo()
        Me.showDeclineControl()

        ' chkRepayment is shown, but disabled, only where IsRepaymentEdit is overridden to return
        ' True. The default here is False, which hides it.
        If Me.IsRepaymentEdit Then
            Me.chkRepayment.Visible = True
            Me.chkRepayment.Enabled = False
        Else
            Me.chkRepayment.Visible = False
        End If
        Me.lblRepayment.Visible = False

        Me.InitializeControls()
        btnAcceptDate.SetLink(txtAcceptDate)

        ' These handlers are attached after clearControl and InitializeControls, so the initial
        ' setup does not pass through EditControl_Changed for these controls.
        AddHandler txtAcceptDate.TextChanged, AddressOf EditControl_Changed
        AddHandler chkDecline.CheckedChanged, AddressOf EditControl_Changed
        AddHandler chkRescission.CheckedChanged, AddressOf EditControl_Changed
        AddHandler chkRepayment.CheckedChanged, AddressOf EditControl_Changed
        AddHandler chkDeputyApply.CheckedChanged, AddressOf EditControl_Changed
        AddHandler rdoBankItem0.CheckedChanged, AddressOf EditControl_Changed
        AddHandler rdoBankItem1.CheckedChanged, AddressOf EditControl_Changed
        AddHandler rdoBankItem4.CheckedChanged, AddressOf EditControl_Changed
        AddHandler txtBankNameNo.TextChanged, AddressOf EditControl_Changed
        AddHandler txtBranchNameNo.TextChanged, AddressOf EditControl_Changed
        AddHandler txtAccountNo.TextChanged, AddressOf EditControl_Changed
        AddHandler txtAccountName.TextChanged, AddressOf EditControl_Changed
        AddHandler txtBookNo0.TextChanged, AddressOf EditControl_Changed
        AddHandler txtBookNo1.TextChanged, AddressOf EditControl_Changed
        AddHandler cmbReason.SelectedIndexChanged, AddressOf EditControl_Changed
        AddHandler cmbAgain.SelectedIndexChanged, AddressOf EditControl_Changed

        ' One copy item, with Ctrl+C as its shortcut, lives in one context menu, which is handed
        ' to setCopyContext for each container below.
        mStripItemCopy = New ToolStripMenuItem()
        mStripItemCopy.ShortcutKeys = Keys.Control Or Keys.C
        mStripItemCopy.Text = "コピー"

        mContextMenu = New ContextMenuStrip()
        mContextMenu.Items.AddRange(New ToolStripItem() {mStripItemCopy})

        AddHandler mStripItemCopy.Click, AddressOf StripItemCopy_Click

        setCopyContext(pnlHeader)
        setCopyContext(pnlPersonInfo)
        setCopyContext(pnlApplicationInfo)
        setCopyContext(pnlPersonInfo)
        setCopyContext(pnlProgressInfo)
        setCopyContext(pnlFamilyStateInfo)
        setCopyContext(pnlReason)
        setCopyContext(pnlAgain)
        setCopyContext(tabProgressInfo)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Dim IsSearch As Boolean = False
        ' Long.MinValue means no person number was passed in. The preset search runs once, and the
        ' sentinel is then reset so that it cannot run again.
        If mPersonNumber <> Long.MinValue Then IsSearch = doSearch(SearchKind.KeyParameter, True)
        mPersonNumber = Long.MinValue

        If IsSearch Then Me.addSearchHistory()
    End Sub

    ''' <summary>
    ''' This handler is raised both for the radio being unchecked and for the one being checked.
    ''' Leaving the bank or post-office panel with a filled text box asks for confirmation first.
    ''' Cash has no panel, so leaving it never asks.
    ''' </summary>
    Private Sub rdoSupplyWay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rdoSupplyWayCash.CheckedChanged, rdoSupplyWayBank.CheckedChanged, rdoSupplyWayPostOffice.CheckedChanged

        If mFormState >= FormState.Shown Then

            Dim rdoSupplyWay As RadioButton = CType(sender, RadioButton)
            If Not rdoSupplyWay.Checked Then

                Dim IsCheckOuted As Boolean = True

                Dim pnlNow As Panel = Nothing
                If rdoSupplyWay.Equals(rdoSupplyWayBank) Then
                    pnlNow = pnlBank
                ElseIf rdoSupplyWay.Equals(rdoSupplyWayPostOffice) Then
                    pnlNow = pnlPostOffice
                End If

                If Not pnlNow Is Nothing Then
                    Dim ctlObj As Control

                    For Each ctlObj In pnlNow.Controls

                        Dim objType As Type = ctlObj.GetType()
                        ' The exact runtime type is compared, so only these three text box types
                        ' count. Any other control in the panel is ignored.
                        If objType Is GetType(TextBox) OrElse _
                           objType Is GetType(TextBoxNumber) OrElse _
                           objType Is GetType(TextBoxKana) Then

                            If CType(ctlObj, TextBox).Text.Trim.Length > 0 Then
                                IsCheckOuted = False
                                Exit For
                            End If

                        End If

                    Next
                End If

                If Not IsCheckOuted Then
                    ' Answering No re-checks the previous radio under the Setting state. The
                    ' handler then exits without marking the form Edited or refreshing the bank
                    ' controls.
                    IsCheckOuted = (MessageBox.Show("給付方法を変更しますか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes)
                    If Not IsCheckOuted Then
                        mFormState = FormState.Setting
                        rdoSupplyWay.Checked = True
                        mFormState = FormState.Shown
                        Exit Sub
                    End If
                End If
            Else
                ' 口座情報復元用
                mLastSupplyWay = rdoSupplyWay
            End If
        End If

        ' Changes made before the form is shown leave the state alone but still refresh the bank
        ' controls.
        If mFormState >= FormState.Shown Then mFormState = FormState.Edited

        Me.setBankInfoControls()
    End Sub

    Private Sub EditControl_Changed(ByVal sender As Object, ByVal e As System.EventArgs)

        If mFormState < FormState.Shown Then Exit Sub

        ' Editing a code clears the looked-up names that no longer match it. A bank code change
        ' also clears the branch name.
        If sender.Equals(txtBankNameNo) Then
            lblBankName.Text = ""
            lblBranchName.Text = ""
        ElseIf sender.Equals(txtBranchNameNo) Then
            lblBranchName.Text = ""
        End If


        ' Integer.MinValue means no person is active. Otherwise each checkbox writes to that
        ' person's slot in the per-person arrays. The decline and non-payment flags also rewrite
        ' that row's amount cell (column 6) and refresh the total.
        If mIndexActivePerson <> Integer.MinValue Then

            If sender.Equals(chkDecline) Then
                mE給付辞退B(mIndexActivePerson) = chkDecline.Checked
                dgvFamilyInfo.Rows(mIndexActivePerson).Cells(6).Value = GetAmountMoneyText(m給付額I(mIndexActivePerson), mE給付辞退B(mIndexActivePerson), mE個人不支給B(mIndexActivePerson))
                showPaySum()
            ElseIf sender.Equals(chkRescission) Then
                mE個人不支給B(mIndexActivePerson) = chkRescission.Checked
                dgvFamilyInfo.Rows(mIndexActivePerson).Cells(6).Value = GetAmountMoneyText(m給付額I(mIndexActivePerson), mE給付辞退B(mIndexActivePerson), mE個人不支給B(mIndexActivePerson))
                showPaySum()
            ElseIf sender.Equals(chkDeputyApply) Then
                Select Case gSystemMode
                    Case SystemMode.臨時給付
                        mE代理人申請臨給B(mIndexActivePerson) = chkDeputyApply.Checked
                    Case SystemMode.子育て給付
                        mE代理人申請子育B(mIndexActivePerson) = chkDeputyApply.Checked
                    Case Else
                End Select
            ElseIf sender.Equals(chkRepayment) Then
                Me.mE返金対象B(mIndexActivePerson) = chkRepayment.Checked
            End If
        End If

        ' Any tracked change after the form is shown marks it Edited, which OnFormClosing checks.
        mFormState = FormState.Edited
    End Sub

    Private Sub SearchControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtBarcode.KeyDown, _
                txtPersonNo.KeyDown, _
                txtPersonNameKana.KeyDown, _
                txtPersonBD.KeyDown, _
                txtPersonName.KeyDown

        Dim IsSearch As Boolean = False
        Select Case e.KeyData
            Case Keys.Enter
                ' Enter in the barcode or person-number box searches directly. The name, kana and
                ' birth-date boxes go through btnSearch, which still prefers a filled person
                ' number.
                If sender.Equals(txtBarcode) Then
                    IsSearch = doSearch(SearchKind.KeyBarCode, True)
                ElseIf sender.Equals(txtPersonNo) Then
                    IsSearch = doSearch(SearchKind.KeyPersonNo, True)
                Else
                    If btnSearch.CanFocus Then
                        btnSearch.Focus()
                    End If
                    btnSearch.PerformClick()
                End If
        End Select

        If IsSearch Then Me.addSearchHistory()
    End Sub

    Private Sub StripItemCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' SourceControl is the control the menu was opened on. A read-only text copies its own
        ' selection. A grid copies its selected cells, but only when at least one row is selected.
        ' Any other control copies nothing.
        Dim ctl As Control = mContextMenu.SourceControl
        If Not ctl Is Nothing Then
            If TypeOf ctl Is ReadonlyText Then
                CType(ctl, ReadonlyText).Copy()
            ElseIf TypeOf ctl Is DataGridView Then
                Dim BaseGrid As DataGridView = CType(ctl, DataGridView)
                If Not BaseGrid.SelectedRows Is Nothing AndAlso BaseGrid.SelectedRows.Count > 0 Then
                    Clipboard.SetDataObject(CType(ctl, DataGridView).GetClipboardContent())
                End If
            End If
        End If

    End Sub

#Region "進捗情報"

    ''' <summary>
    ''' Returns True by default; subclasses may override it.
    ''' </summary>
    Protected Overridable ReadOnly Property IsDeclineEdit() As Boolean
        Get
            Return True
        End Get
    End Property
#End Region

#Region "口座情報"

    ''' <summary>
    ''' 口座情報の一部非表示をおこなうかを返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsBankInfoLimitedVisible() As Boolean
        Get
            ' Returns False only for the listed names; any other GOVERNMENT_NAME returns True.
            Select Case GOVERNMENT_NAME

                Case "syritec", "valvirio", "ixvezo", "lanrino", "pelmemex"
                    Return False

                Case Else

            End Select
            Return True
        End Get
    End Property

    ''' <summary>
    ''' 口座情報の取得区分を「自動」に固定するかを返します
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsBankInfoFormat() As Boolean
        Get
            ' Always False in this class, so the reset in ActionFunction10 asks before deleting
            ' account data.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' 口座情報レコードがあり口座入力程度が０以上
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsDeleteBankInfoButtonEnabled() As Boolean
        Get
            Dim IsTrans As Boolean
            Select Case GOVERNMENT_NAME
                ' For valvirio, users with reference restrictions cannot delete. All users also
                ' need existing account data.
                Case "valvirio"
                    IsTrans = Not gobjユーザー.Is情報参照制限あり
                Case Else
                    IsTrans = True
            End Select
            ' In every case the result also requires mHasBankInfoData.
            If IsTrans Then IsTrans = Me.mHasBankInfoData

            Return IsTrans
        End Get
    End Property

    ''' <summary>
    ''' 口座情報を削除可能にするか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsDeleteBankInfoButtonVisible() As Boolean
        Get
            Dim IsTrans As Boolean
            Select Case GOVERNMENT_NAME
                ' For valvirio, deletion shows only on frm口座情報入力 that is not frm現金支給. Elsewhere it
                ' depends on the reference restriction, and never while the controls are
                ' read-only.
                Case "valvirio"
                    IsTrans = (TypeOf Me Is frm口座情報入力) AndAlso Not (TypeOf Me Is frm現金支給)
                Case Else
                    IsTrans = Not gobjユーザー.Is情報参照制限あり
            End Select

            If IsTrans Then IsTrans = Not Me.mIsBankInfoControlReadOnly

            Return IsTrans
        End Get
    End Property

#End Region

#Region "初回訪問者"

    ''' <summary>
    ''' [連絡あり]状態の変更を行えます。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable ReadOnly Property IsNotReachEdit() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overridable ReadOnly Property IsRepaymentEdit() As Boolean
        Get
            ' Default False. OnLoad hides chkRepayment unless a subclass returns True.
            Return False
        End Get
    End Property

#End Region

    Protected Overridable ReadOnly Property IsRescissionEdit() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' 「参照のみ」権限で、支払情報へのアクセスを制限する状態であることを返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsSearchOnly() As Boolean
        Get
            ' OnLoad uses this to withhold the reset and processing-history captions.
            Return gobjユーザー.Is情報参照制限あり
        End Get
    End Property

#Region "銀行口座のレイアウトに関する機能"

    ''' <summary>
    ''' 口座区分を呼ぶことが有効かを返します
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected ReadOnly Property IsAskBankCourse() As Boolean
        Get
            ' TypeOf also matches subclasses of either form type.
            Return (TypeOf Me Is frm口座情報入力 OrElse _
                    TypeOf Me Is frm口座情報入力一般)
        End Get
    End Property

#End Region

#Region "支払情報"


    Protected ReadOnly Property IsAttributeLastPaymentString() As Boolean
        Get
            ' Returns True only when GOVERNMENT_NAME equals the single listed name.
            Select Case GOVERNMENT_NAME

                Case "syritec"
                    Return True

                Case Else

            End Select
            Return False
        End Get
    End Property

#End Region

End Class

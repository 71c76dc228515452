''' <summary>
''' frm個別受付: the members its other files call and no file of the first commit holds
''' (screen set-up, showing a household, reading the input back, the wait cover).
''' </summary>
Partial Public Class frm個別受付
    Inherits frm受付系画面ベース

#Region "画面初期化"

    ''' <summary>
    ''' 画面ごとの初期設定。派生画面はタイトル・決定ボタン・入力項目をここで変える。
    ''' </summary>
    Protected Overridable Sub InitializeControls()
        ' The accept button's caption, with line feeds removed, is appended after a full-width
        ' space. A two-line button caption therefore shows as one line in the title bar.
        Me.Text &= "　" & Me.btnAccept.Text.Replace(vbLf, String.Empty)
    End Sub

    ''' <summary>
    ''' 参照表示用ラベルを入力コントロールと同じ位置に置く（初期状態は非表示）。
    ''' </summary>
    Private Sub initializeShowOnlyControls()
        ' Each input control is paired with a label that takes its properties and place. The label
        ' is shown instead of the input when the item cannot be edited.
        setShowOnlyControl(txtAcceptDate, lblAcceptDate)
        setShowOnlyControl(chkDecline, lblDecline)
        setShowOnlyControl(chkRescission, lblRescission)
        setShowOnlyControl(chkRepayment, lblRepayment)
        setShowOnlyControl(chkNotReach, lblNotReach)
        setShowOnlyControl(rdoBankItem0, lblBankItem0)
        setShowOnlyControl(rdoBankItem1, lblBankItem1)
        setShowOnlyControl(rdoBankItem4, lblBankItem4)
        setShowOnlyControl(txtBankNameNo, lblBankNameNo)
        setShowOnlyControl(txtBranchNameNo, lblBranchNameNo)
        setShowOnlyControl(txtAccountNo, lblAccountNo)
        setShowOnlyControl(txtAccountName, lblAccountName)
        setShowOnlyControl(txtBookNo0, lblBookNo0)
        setShowOnlyControl(txtBookNo1, lblBookNo1)
        setShowOnlyControl(txtBookAccountName, lblBookAccountName)
    End Sub

    Private Sub setShowOnlyControl(ByVal ctlSource As Control, ByVal ctlTarget As Control)
        ' The target is cast to the overload's type. ReadonlyText is tested first, and every other
        ' target is treated as a Label.
        If TypeOf ctlTarget Is ReadonlyText Then
            CopyControlProperty(ctlSource, DirectCast(ctlTarget, ReadonlyText))
        Else
            CopyControlProperty(ctlSource, DirectCast(ctlTarget, Label))
        End If
        ' チェック・ラジオの代わりのラベルは項目名を表示する
        If TypeOf ctlSource Is ButtonBase Then
            ' The replacement label shows the option's caption, since a check box or radio button
            ' has no value text of its own.
            ctlTarget.Text = ctlSource.Text
        End If
        ctlTarget.Visible = False
        ' A label that is not yet on the form is added to the same container as its input, so that
        ' the copied position refers to the same parent.
        If ctlTarget.Parent Is Nothing Then
            ctlSource.Parent.Controls.Add(ctlTarget)
        End If
        ' The label is put in front so that it covers the input control when both end up visible.
        ctlTarget.BringToFront()
    End Sub

    ''' <summary>
    ''' メモ機能(F01)の設定
    ''' </summary>
    Private Sub initializeMemo()
        ' The memo function is enabled only for screens that are not search-only, but F01 always
        ' starts disabled here. Its caption is set only when memos can be used.
        mUseableMemo = Not IsSearchOnly
        If mUseableMemo Then
            objFunction(0).TextNormal = "メモ"
        End If
        objFunction(0).EnabledNormal = False
    End Sub

    ''' <summary>
    ''' 辞退・不支給・返金対象・不達の入力可否（入力できない項目は参照ラベルで表示する）
    ''' </summary>
    Private Sub showDeclineControl()
        ' Each check box is visible only when its item can be edited, and it is disabled until
        ' showPersonData enables it for the selected person. The labels that stand in for it start
        ' hidden.
        chkDecline.Visible = IsDeclineEdit
        chkDecline.Enabled = False
        lblDecline.Visible = False
        chkRescission.Visible = IsRescissionEdit
        chkRescission.Enabled = False
        lblRescission.Visible = False
        chkNotReach.Visible = IsNotReachEdit
        chkNotReach.Enabled = False
        lblNotReach.Visible = False
    End Sub

    ''' <summary>
    ''' 口座情報を参照のみにする
    ''' </summary>
    Protected Sub InitializeControlsBankInfoReadOnly()
        ' The flag is read by setBankInfoControls. With AutoCheck False a click cannot change the
        ' payment method, and the visibility refresh then shows labels in place of the inputs.
        mIsBankInfoControlReadOnly = True
        rdoSupplyWayBank.AutoCheck = False
        rdoSupplyWayPostOffice.AutoCheck = False
        rdoSupplyWayCash.AutoCheck = False
        setBankInfoControls()
    End Sub

    ''' <summary>
    ''' 理由欄を表示し、選択肢を読み込む
    ''' </summary>
    Protected Sub SetReasonControl(ByVal intKind As ReasonItemKind)
        ' Loads the choices for the given reason kind into the combo box before the panel is
        ' shown.
        SetReasonCombobox(intKind, cmbReason, lblH_Reason)
        pnlReason.Visible = True
    End Sub

    ''' <summary>
    ''' 組み戻し欄を表示し、選択肢を読み込む。bolUnderReason が True なら理由欄の下に置く。
    ''' </summary>
    Protected Sub SetAgainControl(ByVal bolUnderReason As Boolean)
        ' The reversal choices always come from the 組戻理由I kind. The panel sits 3 pixels below the
        ' reason panel, or exactly on top of it when bolUnderReason is False.
        SetReasonCombobox(ReasonItemKind.組戻理由I, cmbAgain, lblH_Again)
        If bolUnderReason Then
            pnlAgain.Location = New Point(pnlReason.Left, pnlReason.Bottom + 3)
        Else
            pnlAgain.Location = pnlReason.Location
        End If
        pnlAgain.Visible = True
        ' Brought to the front so it is not hidden behind the reason panel when the two panels
        ' share a location.
        pnlAgain.BringToFront()
    End Sub

    ''' <summary>
    ''' 右クリックのコピーメニューを、コンテナ内の参照表示項目と一覧に付ける
    ''' </summary>
    Private Sub setCopyContext(ByVal ctlContainer As Control)
        For Each ctl As Control In ctlContainer.Controls
            ' Read-only text boxes and grids get the copy menu and are not searched further. Any
            ' other container is walked recursively, so nested panels are covered too.
            If TypeOf ctl Is ReadonlyText OrElse TypeOf ctl Is DataGridView Then
                ctl.ContextMenuStrip = mContextMenu
            ElseIf ctl.HasChildren Then
                setCopyContext(ctl)
            End If
        Next
    End Sub

#End Region

#Region "表示切替"

    ''' <summary>
    ''' Ctrl 押下時の表示をやめ、ファンクションを通常表示に戻す
    ''' </summary>
    Private Sub resetFunctionSelectView()
        ' The guard lets this run before the function keys have been created.
        If objFunction Is Nothing Then Return
        For Each func As FunctionObject In objFunction
            func.IsSecretView = False
        Next
    End Sub

    ''' <summary>
    ''' 処理中の表示（カバーと待機カーソル）
    ''' </summary>
    Private Sub setWait(ByVal isWait As Boolean)
        ' Only the two cover panels and the cursor change here; the controls' Enabled state is
        ' left as it is.
        If isWait Then
            pnlCover1.BringToFront()
            pnlCover2.BringToFront()
            pnlCover1.Visible = True
            pnlCover2.Visible = True
            pnlCover1.Refresh()
            pnlCover2.Refresh()
            Me.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor
        Else
            pnlCover1.Visible = False
            pnlCover2.Visible = False
            Me.UseWaitCursor = False
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' 世帯員一覧の幅を切り替える
    ''' </summary>
    Private Sub setFamilyInfoWide(ByVal isWide As Boolean)
        Dim width As Integer
        If isWide Then
            ' Each width is the Right edge of the button that is hidden in that state. Going wide
            ' uses the narrow button's edge and brings the panel to the front so it can overlap
            ' its neighbours.
            width = btnFamilyInfoNarrow.Right
            pnlFamilyInfo.BringToFront()
        Else
            width = btnFamilyInfoWide.Right
        End If
        dgvFamilyInfo.Width = width
        lblH_FamilyInfo.Width = width
        ' Only one of the two toggle buttons is visible at a time, and both are kept in front of
        ' the widened grid.
        btnFamilyInfoWide.Visible = Not isWide
        btnFamilyInfoNarrow.Visible = isWide
        btnFamilyInfoWide.BringToFront()
        btnFamilyInfoNarrow.BringToFront()
    End Sub

    ''' <summary>
    ''' 給付方法に合わせて口座入力欄を切り替える
    ''' </summary>
    Private Sub setBankInfoControls()
        ' At most one payment panel is visible, following the radio button that is checked. With
        ' none checked, all three are hidden.
        pnlBank.Visible = rdoSupplyWayBank.Checked
        pnlPostOffice.Visible = rdoSupplyWayPostOffice.Checked
        pnlCash.Visible = rdoSupplyWayCash.Checked

        ' Every input has a read-only label counterpart, and exactly one of each pair is visible,
        ' depending on mIsBankInfoControlReadOnly.
        Dim isInput As Boolean = Not mIsBankInfoControlReadOnly
        For Each ctl As Control In New Control() {txtBankNameNo, txtBranchNameNo, txtAccountNo, txtAccountName, _
                                                  txtBookNo0, txtBookNo1, txtBookAccountName}
            ctl.Visible = isInput
        Next
        For Each ctl As Control In New Control() {lblBankNameNo, lblBranchNameNo, lblAccountNo, lblAccountName, _
                                                  lblBookNo0, lblBookNo1, lblBookAccountName}
            ctl.Visible = Not isInput
        Next
        rdoBankItem0.Visible = isInput
        rdoBankItem1.Visible = isInput
        rdoBankItem4.Visible = isInput
        ' In read-only mode only the label of the checked account type is shown, so the account
        ' type appears as a single caption.
        lblBankItem0.Visible = Not isInput AndAlso rdoBankItem0.Checked
        lblBankItem1.Visible = Not isInput AndAlso rdoBankItem1.Checked
        lblBankItem4.Visible = Not isInput AndAlso rdoBankItem4.Checked

        ' The delete button's visibility and enabled state come from the two properties and do not
        ' depend on the read-only flag.
        btnDeleteBankInfo.Visible = IsDeleteBankInfoButtonVisible
        btnDeleteBankInfo.Enabled = IsDeleteBankInfoButtonEnabled
    End Sub

#End Region

#Region "検索結果の表示"

    ''' <summary>
    ''' 保存されている給付方法・口座情報を画面に表示する
    ''' </summary>
    Private Sub showBackInfoData()
        ' The panels and radio buttons are cleared first, so a payment method code other than 1, 2
        ' or 3 leaves no method selected and no account data showing.
        ClearControlOnContainer(pnlBank)
        ClearControlOnContainer(pnlPostOffice)
        rdoSupplyWayBank.Checked = False
        rdoSupplyWayPostOffice.Checked = False
        rdoSupplyWayCash.Checked = False
        ' The ordinary account type is the default whenever no stored type applies.
        rdoBankItem0.Checked = True

        Select Case m支給方法区分C
            Case "1"c
                rdoSupplyWayBank.Checked = True
                ' Codes are padded with zeros to their fixed width. For example, bank 5 shows as
                ' 0005 and branch 12 shows as 012.
                txtBankNameNo.Text = formatBankNumber(m金融機関コードI, 4)
                lblBankName.Text = m金融機関名S
                txtBranchNameNo.Text = formatBankNumber(m支店コードI, 3)
                lblBranchName.Text = m支店名S
                ' Stored types 1 and 4 select their own radio button; any other value falls back
                ' to type 0.
                Select Case m口座種別C
                    Case "1"c
                        rdoBankItem1.Checked = True
                    Case "4"c
                        rdoBankItem4.Checked = True
                    Case Else
                        rdoBankItem0.Checked = True
                End Select
                txtAccountNo.Text = formatBankNumber(m口座番号I, 7)
                txtAccountName.Text = m口座名義人カナS
            Case "2"c
                rdoSupplyWayPostOffice.Checked = True
                ' For a postal savings account, the branch code and account number fields hold the
                ' passbook symbol (5 digits) and number (8 digits).
                txtBookNo0.Text = formatBankNumber(m支店コードI, 5)
                txtBookNo1.Text = formatBankNumber(m口座番号I, 8)
                txtBookAccountName.Text = m口座名義人カナS
            Case "3"c
                rdoSupplyWayCash.Checked = True
        End Select

        ' 参照のみの画面で使うラベルにも写す
        lblBankNameNo.Text = txtBankNameNo.Text
        ' The labels are copied from the text boxes after they have been filled, so read-only
        ' screens show the same zero-padded values.
        lblBranchNameNo.Text = txtBranchNameNo.Text
        lblAccountNo.Text = txtAccountNo.Text
        lblAccountName.Text = txtAccountName.Text
        lblBookNo0.Text = txtBookNo0.Text
        lblBookNo1.Text = txtBookNo1.Text
        lblBookAccountName.Text = txtBookAccountName.Text

        ' Called last so that the panels and the input or label visibility follow the radio button
        ' just checked.
        setBankInfoControls()
    End Sub

    ''' <summary>
    ''' Integer.MinValue (未設定) は空欄、それ以外は桁数まで 0 埋め
    ''' </summary>
    Private Shared Function formatBankNumber(ByVal intValue As Integer, ByVal intLength As Integer) As String
        ' Integer.MinValue marks an unset value. Other values are padded on the left only: 42 with
        ' length 4 gives 0042, and a value longer than the length is left as it is.
        If intValue = Integer.MinValue Then Return String.Empty
        Return intValue.ToString().PadLeft(intLength, "0"c)
    End Function

    ''' <summary>
    ''' 給付額計（辞退・不支給を除く）を表示する
    ''' </summary>
    Private Sub showPaySum()
        ' Without a positive household size or an amount array there is nothing to sum, so the
        ' label is blanked.
        If m世帯人数I <= 0 OrElse m給付額I Is Nothing Then
            lblPaySum.Text = String.Empty
            Return
        End If
        ' The total is worked out from the household's amounts with the declined and not-paid
        ' flags, then shown with thousands separators, for example 30,000円.
        lblPaySum.Text = GetValuePaySum(m世帯人数I, m給付額I, mE給付辞退B, mE個人不支給B).ToString("#,##0") & "円"
    End Sub

    ''' <summary>
    ''' 世帯員一覧で選ばれた人の情報を表示する
    ''' </summary>
    Private Sub showPersonData(ByVal Index As Integer)
        ' The index is checked against the household size, not the array length, so selecting a
        ' row beyond the household does nothing.
        If Index < 0 OrElse Index >= m世帯人数I Then
            Return
        End If

        ' DV 対象者は設定により氏名・住所等を表示しない
        Dim isShowDV As Boolean = True
        ' For a person with any DV flag, the setting decides whether names, address, phone and
        ' addressee are shown; everyone else always has them shown.
        If mDV(Index) <> DVFlag.None Then
            isShowDV = IsShowPersonDataDV
        End If

        ' The personal fields are cleared first, so when DV hides them no value from the
        ' previously selected person remains.
        txtPersonNameKana.Text = String.Empty
        txtPersonName.Text = String.Empty
        txtPersonBD.Text = String.Empty
        lblZip.Text = String.Empty
        lblAddressCode.Text = String.Empty
        lblAddress0.Text = String.Empty
        lblAddress1.Text = String.Empty
        lblTelNo.Text = String.Empty
        lblMoveAddress0.Text = String.Empty
        lblMoveAddress1.Text = String.Empty
        lblSendName.Text = String.Empty
        If isShowDV Then
            txtPersonNameKana.Text = mカナ氏名S(Index)
            txtPersonName.Text = m漢字氏名S(Index)
            ' A birth date equal to Nothing, the default Date, is treated as unknown and left
            ' blank.
            If m生年月日D(Index) <> Nothing Then
                txtPersonBD.Text = C日付.和暦変換(m生年月日D(Index), "gy年M月d日")
            End If
            lblZip.Text = m現住所郵便番号S(Index)
            lblAddressCode.Text = m現住所住所コードS(Index)
            lblAddress0.Text = m現住所0S(Index)
            lblAddress1.Text = m現住所1S(Index)
            lblTelNo.Text = m電話番号S(Index)
            lblMoveAddress0.Text = m異動先住所0S(Index)
            lblMoveAddress1.Text = m異動先住所1S(Index)
            lblSendName.Text = m送付先宛名S(Index)
        End If

        ' Sex, age, personal number, relation and the DV label are shown even when the DV setting
        ' hides the fields above.
        lblPersonalSex.Text = m性別S(Index)
        lblPersonAge.Text = String.Empty
        ' A negative age is treated as unknown and shown as blank.
        If m年齢I(Index) >= 0 Then
            lblPersonAge.Text = m年齢I(Index).ToString()
        End If
        ' The personal number is padded to ten digits, so 123 shows as 0000000123.
        txtPersonNo.Text = m個人番号L(Index).ToString().PadLeft(10, "0"c)
        lblRelationCode.Text = m続柄コードS(Index)
        lblRelation.Text = m続柄名S(Index)

        lblDV.Visible = (mDV(Index) <> DVFlag.None)
        ' The label text is the enum member's name. It is shown only when the flag is not None.
        lblDV.Text = System.Enum.GetName(GetType(DVFlag), mDV(Index))
        lblPublicServant.Text = If(m公務員B(Index), TEXT_PERSON_ATTRIBUTE_PUBLIC, String.Empty)
        lblHasLastPayment.Text = If(mS前年支払一覧B(Index), TEXT_PERSON_ATTRIBUTE_LAST_PAYMENT, String.Empty)

        ' 加算対象（１件はラベル、複数はコンボ）
        lblAddItem.Text = String.Empty
        cmbAddItem.Visible = False
        ' A single addition item is shown as plain text, and two or more fill the combo box with
        ' the first one selected. Items must be ComboItemAttribute objects with Display and Code
        ' members.
        If IsShowAddItem AndAlso m加算対象項目(Index) IsNot Nothing Then
            Dim aryAddItem As ArrayList = m加算対象項目(Index)
            If aryAddItem.Count = 1 Then
                lblAddItem.Text = CType(aryAddItem(0), ComboItemAttribute).Display
            ElseIf aryAddItem.Count > 1 Then
                cmbAddItem.DataSource = aryAddItem
                cmbAddItem.DisplayMember = "Display"
                cmbAddItem.ValueMember = "Code"
                cmbAddItem.SelectedIndex = 0
                cmbAddItem.Visible = True
            End If
        End If

        lblRegistrantDate.Text = String.Empty
        If Not String.IsNullOrEmpty(m住民日S(Index)) Then
            lblRegistrantDate.Text = C日付.和暦変換(m住民日S(Index), "gy年M月d日")
        End If
        ' An empty classification gives kind 0. Text that is not a number, or a number with no
        ' PersonClassificationKind member, gives kind 1. A defined number keeps its own value and
        ' its enum name.
        Dim kind As Integer = 0
        If String.IsNullOrEmpty(m住民区分S(Index)) Then
            kind = 0
        ElseIf Integer.TryParse(m住民区分S(Index), kind) = False Then
            kind = 1
        ElseIf String.IsNullOrEmpty(System.Enum.GetName(GetType(PersonClassificationKind), kind)) Then
            kind = 1
        End If
        ' Kind 0 gets the first color and font, and every other kind gets the second.
        If kind = 0 Then
            lblClassification.ForeColor = COLOR_CLASSIFICATION(0)
            lblClassification.Font = FONT_CLASSIFICATION(0)
        Else
            lblClassification.ForeColor = COLOR_CLASSIFICATION(1)
            lblClassification.Font = FONT_CLASSIFICATION(1)
        End If
        lblClassification.Text = System.Enum.GetName(GetType(PersonClassificationKind), kind)
        lblDeleteDate.Text = String.Empty
        If Not String.IsNullOrEmpty(m消除日S(Index)) Then
            lblDeleteDate.Text = C日付.和暦変換(m消除日S(Index), "gy年M月d日")
        End If
        lblDeleteCode.Text = m消除事由コードS(Index)
        lblDelete.Text = m消除事由S(Index)

        ' 世帯員ごとの状態（画面上で編集中の値）
        Dim isEditable As Boolean = Not IsSearchOnly AndAlso m給付額I(Index) > 0
        ' The check boxes show the values being edited on screen, not the stored ones. Editing is
        ' allowed only for a person with a positive amount on a screen that is not search-only.
        chkDecline.Checked = mE給付辞退B(Index)
        chkDecline.Enabled = isEditable AndAlso IsDeclineEdit
        lblDecline.Visible = Not chkDecline.Visible AndAlso mE給付辞退B(Index)
        chkRescission.Checked = mE個人不支給B(Index)
        chkRescission.Enabled = isEditable AndAlso IsRescissionEdit
        lblRescission.Visible = Not chkRescission.Visible AndAlso mE個人不支給B(Index)
        chkRepayment.Checked = mE返金対象B(Index)
        chkRepayment.Enabled = isEditable AndAlso IsRepaymentEdit
        lblRepayment.Visible = Not chkRepayment.Visible AndAlso mE返金対象B(Index)

        ' The deputy-application flag is stored per system mode. In other modes the check box is
        ' hidden.
        Select Case gSystemMode
            Case SystemMode.臨時給付
                chkDeputyApply.Checked = mE代理人申請臨給B(Index)
                chkDeputyApply.Visible = True
            Case SystemMode.子育て給付
                chkDeputyApply.Checked = mE代理人申請子育B(Index)
                chkDeputyApply.Visible = True
            Case Else
                chkDeputyApply.Visible = False
        End Select
        chkDeputyApply.Enabled = Not IsSearchOnly

        ' 申請勧奨不達は世帯単位
        chkNotReach.Checked = m申請勧奨不達B
        ' The not-delivered flag is one value for the whole household, so it shows the same for
        ' every person selected.
        chkNotReach.Enabled = Not IsSearchOnly AndAlso IsNotReachEdit
        lblNotReach.Text = chkNotReach.Text
        lblNotReach.Visible = Not chkNotReach.Visible AndAlso m申請勧奨不達B

        ' Records which person is active, for other members to read, only after all fields have
        ' been filled.
        mIndexActivePerson = Index
    End Sub

    ''' <summary>
    ''' 処理経過：現在の進捗を強調し、通過した段階に色を付ける
    ''' </summary>
    Private Sub doSearch_ShowDataProgressView()
        ' The passed stages are styled with the second color and font, and the current stage with
        ' the first. Labels in neither list keep the style they already had.
        Dim passed As New List(Of Label)
        Dim current As Label = Nothing

        ' The repayment form always marks the completion label as passed and then adds the
        ' repayment stages reached. An unknown code clears the list and makes completion the
        ' current stage.
        If Me.IsFormRepayment Then
            passed.Add(lblProgressCompleteR)
            Select Case m進捗状況I
                Case ProgressCode.返金対象P
                    current = lblProgressRepaymentTarget
                Case ProgressCode.返金口座登録P
                    passed.Add(lblProgressRepaymentTarget)
                    current = lblProgressRegRepaymentBankInfo
                Case ProgressCode.返金データ作成P
                    passed.AddRange(New Label() {lblProgressRepaymentTarget, lblProgressRegRepaymentBankInfo})
                    current = lblProgressCreateRepaymentData
                Case ProgressCode.返金済P
                    passed.AddRange(New Label() {lblProgressRepaymentTarget, lblProgressRegRepaymentBankInfo, lblProgressCreateRepaymentData})
                    current = lblProgressRepaymentFix
                Case Else
                    passed.Clear()
                    current = lblProgressCompleteR
            End Select
        Else
            ' Each normal stage lists every earlier stage as passed. Codes with no case here leave
            ' no current label and change nothing.
            Select Case m進捗状況I
                Case ProgressCode.未発送P
                    current = lblProgressNotPost
                Case ProgressCode.発送P, ProgressCode.再発送P
                    current = lblProgressPost
                Case ProgressCode.返戻P
                    passed.Add(lblProgressPost)
                    current = lblProgressReturn
                Case ProgressCode.受付P
                    passed.Add(lblProgressPost)
                    current = lblProgressAccept
                Case ProgressCode.審査P
                    passed.AddRange(New Label() {lblProgressPost, lblProgressAccept})
                    ' Within the review stage, the review result picks the label. A result with no
                    ' case here shows the plain review label.
                    Select Case m審査結果I
                        Case InspectResultCode.審査NG
                            current = lblProgressExamineNG
                        Case InspectResultCode.保留
                            current = lblProgressExaminePD
                        Case InspectResultCode.審査中
                            current = lblProgressOngoing
                        Case InspectResultCode.不支給
                            current = lblProgressNoProvide
                        Case Else
                            current = lblProgressExamine
                    End Select
                Case ProgressCode.口座登録P
                    passed.AddRange(New Label() {lblProgressPost, lblProgressAccept, lblProgressExamine})
                    current = lblProgressRegBankInfo
                Case ProgressCode.データ作成P
                    passed.AddRange(New Label() {lblProgressPost, lblProgressAccept, lblProgressExamine, lblProgressRegBankInfo})
                    current = lblProgressPreparePay
                Case ProgressCode.振込P
                    passed.AddRange(New Label() {lblProgressPost, lblProgressAccept, lblProgressExamine, lblProgressRegBankInfo, lblProgressPreparePay})
                    ' The transfer stage ends as a failure or as complete, depending on the
                    ' transfer result.
                    If m振込み結果I = TransferResultCode.振込NG Then
                        current = lblProgressPayNG
                    Else
                        current = lblProgressComplete
                    End If
                Case ProgressCode.辞退P
                    current = lblProgressDecline
                ' Every repayment code shows the whole payment path as passed, with the single
                ' repayment label as the current stage.
                Case ProgressCode.返金対象P, ProgressCode.返金口座登録P, ProgressCode.返金データ作成P, ProgressCode.返金済P
                    passed.AddRange(New Label() {lblProgressPost, lblProgressAccept, lblProgressExamine, lblProgressRegBankInfo, lblProgressPreparePay, lblProgressComplete})
                    current = lblProgressRepayment
            End Select
        End If

        For Each lbl As Label In passed
            lbl.BackColor = COLOR_PROGRESS(1)
            lbl.Font = FONT_PROGRESS(1)
        Next
        If current IsNot Nothing Then
            current.BackColor = COLOR_PROGRESS(0)
            current.Font = FONT_PROGRESS(0)
        End If
    End Sub

#End Region

#Region "入力値の取得"

    ''' <summary>
    ''' 受付日の入力値。受付日が非表示の画面、未入力・日付でない値は Date.MinValue（後の２つはメッセージを表示）。
    ''' </summary>
    Protected Function GetValueAcceptDate() As Date
        ' A hidden accept-date box is not an error. The caller gets Date.MinValue with no message,
        ' which is the same value the two error paths return.
        If Not txtAcceptDate.Visible Then
            Return Date.MinValue
        End If
        Dim strDate As String = txtAcceptDate.Text.Trim()
        If String.IsNullOrEmpty(strDate) Then
            ShowErrorMessageInput(lblH_AcceptDate.Text & "を入力してください。")
            txtAcceptDate.Select()
            Return Date.MinValue
        End If
        ' Any time part is dropped, so callers receive a date at midnight.
        Dim datResult As Date = Date.MinValue
        If Not C日付.TryParse(strDate, datResult) Then
            ShowErrorMessageInput(lblH_AcceptDate.Text & "に日付として使用できない値が入力されています。")
            txtAcceptDate.Select()
            Return Date.MinValue
        End If
        Return datResult.Date
    End Function

    ''' <summary>
    ''' 設定する進捗状況（全員辞退なら辞退、全員不支給なら不支給。確認で「いいえ」なら None）
    ''' </summary>
    Protected Function GetValueProgress(ByVal intSetProgress As ProgressCode) As ProgressCode
        ' Passes the household's current progress and the on-screen declined and not-paid flags.
        ' The final True is handed on unchanged.
        Return GetValueSetProgress(m進捗状況I, intSetProgress, m世帯人数I, m給付額I, mE給付辞退B, mE個人不支給B, True)
    End Function

    ''' <summary>
    ''' 給付方法と口座情報の入力値。
    ''' 要素 0:給付方法 1:支給方法区分 2:金融機関区分 3:金融機関コード 4:支店コード 5:口座種類コード 6:口座番号 7:口座名義人カナ。
    ''' bolNeedSupplyWay は給付方法の選択を、bolNeedBankInfo は口座の全項目の入力を求める。入力に誤りがあれば Nothing。
    ''' </summary>
    Protected Function GetValueBankInfo(ByVal bolNeedSupplyWay As Boolean, ByVal bolNeedBankInfo As Boolean) As String()
        ' Elements with nothing entered stay Nothing. Cash fills only elements 0 and 1, and post
        ' office never sets element 5.
        Dim result(7) As String

        If rdoSupplyWayBank.Checked Then
            result(0) = "1"
            result(1) = "1"
            ' A bank account has institution type 0. A postal account has type 1 and the fixed
            ' institution code 9900.
            result(2) = "0"
            ' Each field stops the method at its first error. The helper has already shown the
            ' message and moved focus, so this method only returns Nothing.
            If Not getBankInfoValue(txtBankNameNo, lblH_BankName, bolNeedBankInfo, True, result(3)) Then Return Nothing
            If Not getBankInfoValue(txtBranchNameNo, lblH_BranchName, bolNeedBankInfo, True, result(4)) Then Return Nothing
            If rdoBankItem1.Checked Then
                result(5) = "1"
            ElseIf rdoBankItem4.Checked Then
                result(5) = "4"
            Else
                result(5) = "0"
            End If
            If Not getBankInfoValue(txtAccountNo, lblH_AccountNo, bolNeedBankInfo, True, result(6)) Then Return Nothing
            If Not getBankInfoValue(txtAccountName, lblH_AccountName, bolNeedBankInfo, False, result(7)) Then Return Nothing
            ' The bank master is checked only when all items are required and both codes were
            ' entered. As a side effect, the bank and branch name labels are filled in.
            If result(3) IsNot Nothing AndAlso result(4) IsNot Nothing AndAlso bolNeedBankInfo Then
                If Not setBankName(result(3), result(4)) Then
                    txtBranchNameNo.Select()
                    Return Nothing
                End If
            End If
        ElseIf rdoSupplyWayPostOffice.Checked Then
            result(0) = "1"
            result(1) = "2"
            result(2) = "1"
            result(3) = "9900"
            ' The passbook symbol goes into the branch slot and the passbook number into the
            ' account slot, matching how showBackInfoData reads them back.
            If Not getBankInfoValue(txtBookNo0, lblH_BookNo0, bolNeedBankInfo, True, result(4)) Then Return Nothing
            If Not getBankInfoValue(txtBookNo1, lblH_BookNo1, bolNeedBankInfo, True, result(6)) Then Return Nothing
            If Not getBankInfoValue(txtBookAccountName, lblH_BookAccountName, bolNeedBankInfo, False, result(7)) Then Return Nothing
        ElseIf rdoSupplyWayCash.Checked Then
            result(0) = "2"
            result(1) = "3"
        ElseIf bolNeedSupplyWay Then
            ' A missing payment method is reported only when one is required; otherwise an array
            ' of all Nothing is returned.
            ShowErrorMessageInput("給付方法を選択してください。")
            rdoSupplyWayBank.Select()
            Return Nothing
        End If

        Return result
    End Function

    ''' <summary>
    ''' 入力欄の値（空欄は Nothing）。bolNeed なら空欄を、bolNumber なら数値でない値をメッセージで断る。
    ''' </summary>
    Private Function getBankInfoValue(ByVal txtTarget As TextBox, ByVal lblHeader As Label, ByVal bolNeed As Boolean, ByVal bolNumber As Boolean, ByRef strValue As String) As Boolean
        Dim strText As String = txtTarget.Text.Trim()
        ' Output is Nothing unless a value is accepted, so an optional empty field returns True
        ' with Nothing.
        strValue = Nothing
        Dim strError As String = Nothing
        Dim intValue As Integer
        If strText.Length = 0 Then
            If bolNeed Then strError = lblHeader.Text & "を入力してください。"
        ElseIf Not bolNumber Then
            ' Non-numeric fields such as the account holder name are kept as trimmed text.
            strValue = strText
        ElseIf Integer.TryParse(strText, intValue) AndAlso intValue >= 0 Then
            ' A numeric value is stored in its parsed form, so 0012 becomes 12. Negative numbers
            ' and values beyond Integer range are rejected.
            strValue = intValue.ToString()
        Else
            strError = lblHeader.Text & "に数値として使用できない値が入力されています。"
        End If
        ' On error the message is shown and focus moves to the field, so callers only need to
        ' stop.
        If strError IsNot Nothing Then
            ShowErrorMessageInput(strError)
            txtTarget.Select()
            Return False
        End If
        Return True
    End Function

#End Region

#Region "データベース"

    ''' <summary>
    ''' 銀行マスタから銀行名・支店名を表示する（支店コードが Nothing なら銀行名のみ）。
    ''' bolSetBankName が False なら銀行名は変えない。該当なしはメッセージを出して False。
    ''' </summary>
    Private Function setBankName(ByVal strBankNo As String, ByVal strBranchNo As String, Optional ByVal bolSetBankName As Boolean = True) As Boolean
        Dim intBankNo As Integer
        Dim intBranchNo As Integer
        ' The codes are parsed again here because this method may also be called with text that
        ' getBankInfoValue did not check.
        If Not Integer.TryParse(strBankNo, intBankNo) Then
            ShowErrorMessageInput(lblH_BankName.Text & "に数値として使用できない値が入力されています。")
            Return False
        End If
        ' An empty or Nothing branch code means a bank-only lookup, with one query parameter
        ' instead of two.
        Dim hasBranch As Boolean = Not String.IsNullOrEmpty(strBranchNo)
        If hasBranch AndAlso Not Integer.TryParse(strBranchNo, intBranchNo) Then
            ShowErrorMessageInput(lblH_BranchName.Text & "に数値として使用できない値が入力されています。")
            Return False
        End If

        ' Both sides are compared as integers, so an entered 12 matches a stored 0012.
        Dim strSQL As String = "SELECT TOP 1 [銀行名],[支店名] FROM " & TableAccept("銀行マスタ") & _
                               " WHERE CAST([銀行コード] AS int)=?"
        Dim values() As Object = {intBankNo}
        If hasBranch Then
            strSQL &= " AND CAST([支店コード] AS int)=?"
            values = {intBankNo, intBranchNo}
        End If
        ' The statement is closed only after the optional branch condition has been added.
        strSQL &= ";"

        Dim rs As ADODB.Recordset = Nothing
        If Not gobjDB.RsSelect(strSQL, rs, 60, values) Then
            ShowErrorMessageDB("銀行マスタの検索中にエラーが発生しました。", gobjDB.エラー内容)
            Return False
        End If
        ' isFound stays False if reading the fields throws, and the recordset is closed in either
        ' case.
        Dim isFound As Boolean = False
        Try
            isFound = Not rs.EOF
            If isFound Then
                ' When bolSetBankName is False, the bank label keeps its current text and only the
                ' branch name is updated.
                If bolSetBankName Then lblBankName.Text = GetDBString(rs.Fields("銀行名").Value)
                If hasBranch Then lblBranchName.Text = GetDBString(rs.Fields("支店名").Value)
            End If
        Catch ex As Exception
            ShowErrorMessageDB("銀行マスタの検索中にエラーが発生しました。", ex.Message)
            Return False
        Finally
            rs.Close()
        End Try
        ' The not-found message names the branch as well when a branch code was given.
        If Not isFound Then
            If hasBranch Then
                ShowErrorMessageInput("入力された" & lblH_BankName.Text & "・" & lblH_BranchName.Text & "は銀行マスタにありません。")
            Else
                ShowErrorMessageInput("入力された" & lblH_BankName.Text & "は銀行マスタにありません。")
            End If
        End If
        Return isFound
    End Function

    ''' <summary>
    ''' 口座情報テーブルのこの世帯の行数（削除済みを含む）。エラーは -1 で strMessage に内容。
    ''' </summary>
    Private Function getBankInfoDataCount(ByRef strMessage As String) As Integer
        ' Counts every row for the current system mode and household, with no other condition.
        Dim strSQL As String = "SELECT COUNT(*)AS[件数] FROM " & TableAccept(bankInfoTableName) & _
                               " WHERE [種別コード]=? AND [世帯コード]=?;"
        Dim rs As ADODB.Recordset = Nothing
        If Not gobjDB.RsSelect(strSQL, rs, 60, gSystemMode, m世帯コードL) Then
            strMessage = gobjDB.エラー内容
            ' -1 marks a failure, so a real count of zero stays distinct from an error.
            Return -1
        End If
        Try
            Return GetDBInteger(rs.Fields("件数").Value)
        Catch ex As Exception
            strMessage = ex.Message
            Return -1
        Finally
            ' The recordset is closed after the count has been read, even when reading it fails.
            rs.Close()
        End Try
    End Function

#End Region

End Class

''' <summary>
''' Records an inspection failure. ActionAccept checks the accept date, proposes 審査P as the new
''' progress, and requires a reason from cmbReason. It reads bank data only when the panel is shown,
''' and writes 審査NG with the reason once AskSetProgress agrees. DoSearch_SetControl enables the
''' accept button from progress alone and applies a narrower rule to objFunction entry 7.
''' InitializeControls sets the title, may hide the bank panel, and switches the reason control to
''' 不備理由I, whose value ActionAccept stores.
''' </summary>
Public Class frm審査NG
    Inherits frm個別受付

    Protected Overrides Sub ActionAccept(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim _AcceptDate As Date = GetValueAcceptDate()              '受付日付の取得と確認
        ' Same date rule as the account forms: a hidden box requires a stored m受付日D, and a visible
        ' box requires a valid entered date.
        If txtAcceptDate.Visible = False Then
            If m受付日D = Nothing Then
                ShowErrorMessageCommon(lblH_AcceptDate.Text & "が登録されていません。データを確認してください。" & vbCrLf & _
                                       "問題がない場合は受付画面で登録をやりなおしてください。", _
                                       btnAccept.Text.Replace(vbLf, String.Empty), _
                                       MessageBoxIcon.Exclamation)
                Exit Sub                                                '受付済データではここに来ない⇒起動時変数初期化忘れエラー
            End If
        ElseIf _AcceptDate = Nothing Then
            Exit Sub
        End If

        ' 審査NG is recorded only if the chosen progress equals the proposed 審査P; otherwise 審査結果I
        ' stays None.
        Dim _Progress As ProgressCode = GetValueProgress(ProgressCode.審査P)        '新進捗状況コードの取得と確認
        If _Progress = ProgressCode.None Then
            Exit Sub
        End If

        Dim _Reason As String = GetValueCombobox(Me.cmbReason, lblH_Reason) '理由コードの取得と確認
        ' A null or empty reason ends the handler before any bank data are read, so a failure is
        ' never saved without a reason.
        If String.IsNullOrEmpty(_Reason) Then
            Exit Sub                                                        '受付を行った人物が代取を例外理由にした場合は除く
        End If


        Dim _BankInfo() As String = Nothing
        ' Bank data are read only while pnlBankInfo is shown; when InitializeControls has hidden
        ' it, 口座情報S is sent as Nothing.
        If pnlBankInfo.Visible Then
            ' Both flags are False here, unlike the True, True used by the account-entry forms.
            _BankInfo = GetValueBankInfo(False, False)                  '入力中の給付方法及び口座情報の取得と確認
            If _BankInfo Is Nothing Then                                '入力中のデータでの検索の再試行は行わない
                Exit Sub
            End If
        End If

        Dim _InspectResult As InspectResultCode = InspectResultCode.None                                 '審査結果コードの設定

        If _Progress = ProgressCode.審査P Then
            _InspectResult = InspectResultCode.審査NG
        End If

        Dim _UpdateData As New UpdateAcceptData                                                         '各パラメータのセット
        _UpdateData.受付日D = _AcceptDate
        _UpdateData.審査結果I = _InspectResult
        _UpdateData.不備理由S = _Reason

        _UpdateData.口座情報S = _BankInfo


        If AskSetProgress(_Progress, _UpdateData) = False Then Exit Sub                                 '進捗状況を変更してよいか確認

        UpdateDB(_Progress, _UpdateData)                                                                'データベースの更新

    End Sub

    Protected Overrides Sub DoSearch_SetControl()
#Region "受付日コントロールの表示切替"

        Select Case m進捗状況I
            Case ProgressCode.発送P, ProgressCode.再発送P
                txtAcceptDate.Visible = True                                                    '受付日は発送進捗にある場合変更可能とする
                lblAcceptDate.Visible = False                                                   '受付日はラベルを消すと位置がずれるためコントロール交換
                If m受付日D = Nothing Then txtAcceptDate.Text = C日付.和暦変換(mServerNow, "gy年M月d日")           'サーバの現在時刻を表示
                btnAcceptDate.Enabled = True
                txtAcceptDate.Enabled = True
            Case Else
                lblAcceptDate.Text = txtAcceptDate.Text                                        'それ以外の進捗状況では読み込まず参照(変更不可)とする
                lblAcceptDate.Visible = True
                txtAcceptDate.Visible = False
        End Select

#End Region
#Region "現進捗状況により条件設定"

        ' The accept button uses the same progress test as frm口座情報入力, but without any
        ' payment-method gate.
        Dim _StartFlg As Boolean = (1 <= m進捗状況I And m進捗状況I <= 6)
        If _StartFlg = False Then _StartFlg = (m進捗状況I = ProgressCode.辞退P)
        If _StartFlg = False Then _StartFlg = (m進捗状況I = ProgressCode.振込P And m振込み結果I = TransferResultCode.振込NG)
        btnAccept.Enabled = _StartFlg And Me.IsSearchOnly = False

        If _StartFlg Then
            ' Entry 7 stays off whenever the button is off; otherwise it needs a progress code
            ' below 4, or 審査P with 審査NG already recorded.
            _StartFlg = (m進捗状況I < 4)
            If _StartFlg = False Then _StartFlg = (m進捗状況I = ProgressCode.審査P And m審査結果I = InspectResultCode.審査NG)
        End If
        objFunction(7).EnabledNormal = _StartFlg And Me.IsSearchOnly = False

#End Region

    End Sub

    Protected Overrides Sub InitializeControls()

        Me.Text &= "　審査ＮＧ"
        btnAccept.Text = "審査" & vbLf & "ＮＧ"                               '理由部分の再設定

        ' Hiding the panel here makes ActionAccept skip GetValueBankInfo entirely.
        If IsBankInfoLimitedVisible Then
            Me.pnlBankInfo.Visible = False                                  '口座情報入力パネル非表示
        End If

        ' The reason kind set here is the one whose cmbReason selection ActionAccept stores as
        ' 不備理由S.
        Me.SetReasonControl(ReasonItemKind.不備理由I)
    End Sub

End Class
